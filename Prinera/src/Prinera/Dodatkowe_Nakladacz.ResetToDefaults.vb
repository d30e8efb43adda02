' Resets the form's base PDF and its eight extra item slots to default values and empties their
' file names and paths. It also keeps the item controls and the preview in step with the stored
' per-item settings. The settings live in arrays: slot 0 holds the base file and slots 1 to 8 hold
' item1 to item8, with ActiveItemIndex choosing the slot the shared controls edit. The
' IsInitialized flag stops handlers from writing control values into these arrays while the reset
' is running. A shared exporter flag is turned off while the form is shown and turned back on when
' it closes.
Imports DevComponents.DotNetBar
Imports System.ComponentModel

Namespace Prinera
Partial Public Class Dodatkowe_Nakladacz
    Inherits Office2007Form

    Private Sub ResetToDefaults(d As Object, e As EventArgs) Handles ButtonX_Nowy.Click
        ' While this is False, handlers guarded by IsInitialized, such as
        ' OnVerticalSelectionChanged, do not write into the arrays as the controls below change.
        IsInitialized = False

        'ustawiam rozmiar strony na domyślny
        SB_RozmiarStronyDefiniowany.Value = True
        NUD_szerokosc_strony_NK.Value = 100
        NUD_wysokosc_strony_NK.Value = 100
        nud_Spad.Value = 3
        II_IloscStronDefiniowany.Value = 1


        ' Slot 0 is the base PDF, so clearing it also empties the base file label on the next
        ' line.
        BasePdfPath = ""
        _fileNames(0) = ""
        FilePaths(0) = ""
        lbl_PdfBazowyNazwa.Text = _fileNames(0)
        II_OdStronyBazowy.Value = 1
        II_DoStronyBazowy.Value = 1
        II_MnoznikBazowy.Value = 1
        SB_Polacz.Value = True
        ' Slots 1 to 8 match item1 to item8, so all eight names and paths are cleared one by one.
        _fileNames(1) = ""
        _fileNames(2) = ""
        _fileNames(3) = ""
        _fileNames(4) = ""
        _fileNames(5) = ""
        _fileNames(6) = ""
        _fileNames(7) = ""
        _fileNames(8) = ""

        FilePaths(1) = ""
        FilePaths(2) = ""
        FilePaths(3) = ""
        FilePaths(4) = ""
        FilePaths(5) = ""
        FilePaths(6) = ""
        FilePaths(7) = ""
        FilePaths(8) = ""

        ' Each of the eight items gets its symbol back from the string table, replacing any symbol
        ' it showed for a chosen file.
        item1.Symbol = StringTable.StringTable.LookupString(49008)
        item2.Symbol = StringTable.StringTable.LookupString(49028)
        item3.Symbol = StringTable.StringTable.LookupString(49048)
        item4.Symbol = StringTable.StringTable.LookupString(49068)
        item5.Symbol = StringTable.StringTable.LookupString(49088)
        item6.Symbol = StringTable.StringTable.LookupString(49108)
        item7.Symbol = StringTable.StringTable.LookupString(49128)
        item8.Symbol = StringTable.StringTable.LookupString(49148)

        ' Each item goes back to group 1, a page range of 1 to 1, a single copy and no fixed page.
        FileGroups(1) = 1
        FileGroups(2) = 1
        FileGroups(3) = 1
        FileGroups(4) = 1
        FileGroups(5) = 1
        FileGroups(6) = 1
        FileGroups(7) = 1
        FileGroups(8) = 1

        ItemToPages(1) = 1
        ItemToPages(2) = 1
        ItemToPages(3) = 1
        ItemToPages(4) = 1
        ItemToPages(5) = 1
        ItemToPages(6) = 1
        ItemToPages(7) = 1
        ItemToPages(8) = 1

        ItemFromPages(1) = 1
        ItemFromPages(2) = 1
        ItemFromPages(3) = 1
        ItemFromPages(4) = 1
        ItemFromPages(5) = 1
        ItemFromPages(6) = 1
        ItemFromPages(7) = 1
        ItemFromPages(8) = 1

        ItemCopyCounts(1) = 1
        ItemCopyCounts(2) = 1
        ItemCopyCounts(3) = 1
        ItemCopyCounts(4) = 1
        ItemCopyCounts(5) = 1
        ItemCopyCounts(6) = 1
        ItemCopyCounts(7) = 1
        ItemCopyCounts(8) = 1

        IsFixedPage(1) = False
        IsFixedPage(2) = False
        IsFixedPage(3) = False
        IsFixedPage(4) = False
        IsFixedPage(5) = False
        IsFixedPage(6) = False
        IsFixedPage(7) = False
        IsFixedPage(8) = False

        _verticalOffsets(1) = 0
        _verticalOffsets(2) = 0
        _verticalOffsets(3) = 0
        _verticalOffsets(4) = 0
        _verticalOffsets(5) = 0
        _verticalOffsets(6) = 0
        _verticalOffsets(7) = 0
        _verticalOffsets(8) = 0
        _horizontalOffsets(1) = 0
        _horizontalOffsets(2) = 0
        _horizontalOffsets(3) = 0
        _horizontalOffsets(4) = 0
        _horizontalOffsets(5) = 0
        _horizontalOffsets(6) = 0
        _horizontalOffsets(7) = 0
        _horizontalOffsets(8) = 0

        ' The default alignment is the first entry of each combo, so both combos must hold at
        ' least one item.
        _horizontalAlignments(1) = CStr(HorizontalAlignCombo.Items(0))
        _horizontalAlignments(2) = CStr(HorizontalAlignCombo.Items(0))
        _horizontalAlignments(3) = CStr(HorizontalAlignCombo.Items(0))
        _horizontalAlignments(4) = CStr(HorizontalAlignCombo.Items(0))
        _horizontalAlignments(5) = CStr(HorizontalAlignCombo.Items(0))
        _horizontalAlignments(6) = CStr(HorizontalAlignCombo.Items(0))
        _horizontalAlignments(7) = CStr(HorizontalAlignCombo.Items(0))
        _horizontalAlignments(8) = CStr(HorizontalAlignCombo.Items(0))

        _verticalAlignments(1) = CStr(VerticalAlignCombo.Items(0))
        _verticalAlignments(2) = CStr(VerticalAlignCombo.Items(0))
        _verticalAlignments(3) = CStr(VerticalAlignCombo.Items(0))
        _verticalAlignments(4) = CStr(VerticalAlignCombo.Items(0))
        _verticalAlignments(5) = CStr(VerticalAlignCombo.Items(0))
        _verticalAlignments(6) = CStr(VerticalAlignCombo.Items(0))
        _verticalAlignments(7) = CStr(VerticalAlignCombo.Items(0))
        _verticalAlignments(8) = CStr(VerticalAlignCombo.Items(0))

        ' The active slot is set before the click so that the click handler and the label below
        ' refer to item 1.
        ActiveItemIndex = 1 'uaktualnieniewybranychkontrolekwformularzu
        item1.RaiseClick()
        ' The name is empty after the reset, so the Else branch runs and the editing panels are
        ' disabled.
        Label_S0.Text = _fileNames(ActiveItemIndex)
        rmPlik.Symbol = item1.Symbol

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

        ' Item 1's alignments and offsets are read back from the controls after the click, so the
        ' stored values match what the controls show rather than the defaults set above.
        _horizontalAlignments(ActiveItemIndex) = HorizontalAlignCombo.Text
        _verticalAlignments(ActiveItemIndex) = VerticalAlignCombo.Text
        _horizontalOffsets(ActiveItemIndex) = CSng(DI_poziom_0.Value)
        _verticalOffsets(ActiveItemIndex) = CSng(DI_pion_0.Value)
        ' This is turned back on before the page count and preview are rebuilt, so later edits are
        ' stored again.
        IsInitialized = True

        UpdatePageCount()
        RebuildPreview()
    End Sub

    Private Sub OnVerticalSelectionChanged(d As Object, e As EventArgs) Handles VerticalAlignCombo.SelectedIndexChanged
        If IsInitialized Then
            ' The selected entry is stored for the active slot only, and the preview is redrawn to
            ' show it.
            _verticalAlignments(ActiveItemIndex) = VerticalAlignCombo.SelectedItem.ToString

            RebuildPreview()
        End If
    End Sub

    Private Sub UpdateButtonsState(d As Object, e As EventArgs) Handles Label_S0.TextChanged
        ' This also runs on the label change made by ResetToDefaults, so the two buttons go off
        ' when no file is loaded.
        If Label_S0.Text <> "" Then
            Button_K0.Enabled = True
            Button_E0.Enabled = True
        Else
            Button_K0.Enabled = False
            Button_E0.Enabled = False
        End If
    End Sub

    Private Sub ToggleWaitOverlay(d As Object, e As EventArgs) Handles ProgressIndicator.VisibleChanged
        ' While the progress indicator is visible, the overlay panel fills the form and the wait
        ' cursor is shown.
        If ProgressIndicator.Visible Then
            RootLayoutPanel.Visible = True
            RootLayoutPanel.Dock = DockStyle.Fill
            Cursor.Current = Cursors.WaitCursor
        Else
            RootLayoutPanel.Dock = DockStyle.None
            RootLayoutPanel.Visible = False
            Cursor.Current = Cursors.Default
        End If
        ' This repaints at once, so the overlay shows or hides before the next step runs.
        Refresh()
    End Sub

    Private Sub OnFormShown(d As Object, e As EventArgs) Handles Me.Shown
        ' Form opacity runs from 0.0 to 1.0, and any value above 1.0 is treated as fully opaque.
        Opacity = 100.0
        SettingsExport.SettingsExporter.DecorationsEnabled = False
    End Sub

    Private Overloads Sub OnFormClosing(d As Object, e As CancelEventArgs) Handles Me.Closing
        ' This reverses the change made in OnFormShown, so decorations are off only while this
        ' form is open.
        SettingsExport.SettingsExporter.DecorationsEnabled = True
    End Sub
End Class
End Namespace
