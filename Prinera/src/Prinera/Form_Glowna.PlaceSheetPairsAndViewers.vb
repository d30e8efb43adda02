Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports System.Drawing.Drawing2D
Imports System.IO.Compression
Imports System.Timers
Imports System.Drawing.Text
Imports System.Drawing.Imaging
Imports O2S.Components.PDFRender4NET
Imports O2S.Components.PDFView4NET

Namespace Prinera
Partial Public Class Form_Glowna

    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Zmienne PODSTAWOWE aplikacji"

#End Region

#Region "deklaracje podstawowe"

#End Region

#Region "General Tools"

#End Region

#Region "Menus and more"

#End Region

#Region "Inne DEV"

#End Region

#Region "Koniec Inner wszelkie obsługi"

#End Region

#Region "Komendy ZAËWANSOWANE TOOLs"

    ''' <summary>
    ''' Occupies, on each sheet up to k, the mirrored slot for the partner page of the current row's
    ''' page. PendingAction picks the mirror: d is reflected against PlateColumnsCount, e against
    ''' PlateRowCount, and two modes set the fourth argument from the hovered viewer.
    ''' </summary>
    Private Sub PlaceSheetPairs(d As Integer, e As Integer)

        ' i holds the current row of DGW_ListaPlikowI once a mode matches, and it indexes the
        ' neighbour rows i + 1 and i - 1.
        Dim i As Integer = 0
        ' k is the upper bound of every sheet loop, so each placement runs for sheets 1 through k.
        ' A k below 1 makes every loop run zero times, and nothing is placed.
        Dim k As Integer = 0

        ' With the multi-sheet toggle on, the partner goes onto every sheet column of DGW_Arkusze.
        ' Otherwise it goes onto sheets 1 up to and including ActiveSheetIndex, not only the
        ' active one; for example, ActiveSheetIndex = 3 gives calls for sheets 1, 2 and 3.
        If ButtonX_UzytekWieloarkuszowy.Checked = True Then
            k = Me.DGW_Arkusze.ColumnCount
        Else
            k = App.Geometry.ImpositionState.ActiveSheetIndex
        End If

        ' The four mode blocks are separate Ifs, not ElseIfs, and each compares PendingAction with
        ' a looked-up string. When PendingAction matches none of them, the method does nothing.
        If SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73048) Then

            ' A current row must exist in the file grid, since its index is read directly.
            i = Me.DGW_ListaPlikowI.CurrentRow.Index

            ' An odd column 1 value looks for its partner in the next row. That row must have the
            ' same column 6 value and exactly the next number, such as 3 followed by 4. The
            ' partner's column 0 value is what gets placed, and the last row is skipped by the
            ' bound check.
            If CInt(Me.DGW_ListaPlikowI.Item(1, i).Value) Mod 2 = 1 Then
                If i < (Me.DGW_ListaPlikowI.RowCount - 1) Then
                    ' Column 6 cells are compared as Objects, so the equality is evaluated
                    ' late-bound on their runtime values.
                    If Me.DGW_ListaPlikowI.Item(6, i + 1).Value = Me.DGW_ListaPlikowI.Item(6, i).Value Then
                        If CInt(Me.DGW_ListaPlikowI.Item(1, i).Value) + 1 = CInt(Me.DGW_ListaPlikowI.Item(1, i + 1).Value) Then
                            ' Both branches give the same slot, PlateRowCount - e + 1, because -(e -
                            ' PlateRowCount) + 1 equals it. With PlateRowCount = 6, e = 2 goes to 5
                            ' and e = 5 goes to 2. The / is floating division, so with PlateRowCount
                            ' = 5 the middle value e = 3 fails 3 <= 2.5, takes the second branch
                            ' and maps onto itself.
                            If e <= (App.Geometry.ImpositionState.PlateRowCount) / 2 Then
                                For i_pom = 1 To k
                                    ZajmijUzytek(d, App.Geometry.ImpositionState.PlateRowCount - e + 1, i_pom, 0, CInt(Me.DGW_ListaPlikowI.Item(0, i + 1).Value))
                                Next
                            End If
                            If e > App.Geometry.ImpositionState.PlateRowCount / 2 Then
                                For i_pom = 1 To k
                                    ZajmijUzytek(d, -(e - App.Geometry.ImpositionState.PlateRowCount) + 1, i_pom, 0, CInt(Me.DGW_ListaPlikowI.Item(0, i + 1).Value))
                                Next
                            End If
                        End If
                    End If
                End If
            End If


            ' An even value looks backwards instead: the previous row must share column 6 and hold
            ' the number one lower, such as 4 after 3. Row 0 is skipped. A negative odd value
            ' gives -1 from VB's Mod and so matches neither branch.
            If CInt(Me.DGW_ListaPlikowI.Item(1, i).Value) Mod 2 = 0 Then
                If i > 0 Then
                    If Me.DGW_ListaPlikowI.Item(6, i - 1).Value = Me.DGW_ListaPlikowI.Item(6, i).Value Then
                        If CInt(Me.DGW_ListaPlikowI.Item(1, i - 1).Value) + 1 = CInt(Me.DGW_ListaPlikowI.Item(1, i).Value) Then
                            ' The even branch uses the same row mirror as the odd branch but
                            ' places the previous row's column 0 value.
                            If e <= (App.Geometry.ImpositionState.PlateRowCount) / 2 Then
                                For i_pom = 1 To k
                                    ZajmijUzytek(d, App.Geometry.ImpositionState.PlateRowCount - e + 1, i_pom, 0, CInt(Me.DGW_ListaPlikowI.Item(0, i - 1).Value))
                                Next
                            End If
                            If e > App.Geometry.ImpositionState.PlateRowCount / 2 Then
                                For i_pom = 1 To k
                                    ZajmijUzytek(d, -(e - App.Geometry.ImpositionState.PlateRowCount) + 1, i_pom, 0, CInt(Me.DGW_ListaPlikowI.Item(0, i - 1).Value))
                                Next
                            End If
                        End If
                    End If
                End If
            End If

        End If

        If SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73060) Then

            i = Me.DGW_ListaPlikowI.CurrentRow.Index

            If CInt(Me.DGW_ListaPlikowI.Item(1, i).Value) Mod 2 = 1 Then
                If i < (Me.DGW_ListaPlikowI.RowCount - 1) Then
                    If Me.DGW_ListaPlikowI.Item(6, i + 1).Value = Me.DGW_ListaPlikowI.Item(6, i).Value Then
                        If CInt(Me.DGW_ListaPlikowI.Item(1, i).Value) + 1 = CInt(Me.DGW_ListaPlikowI.Item(1, i + 1).Value) Then
                            ' This mode mirrors horizontally: the row e is kept and the column
                            ' becomes PlateColumnsCount - d + 1 in both branches. With
                            ' PlateColumnsCount = 4, d = 1 goes to 4 and d = 3 goes to 2. With 5
                            ' columns, the middle column d = 3 fails 3 <= 2.5 under floating
                            ' division, takes the second branch and maps onto itself.
                            If d <= (App.Geometry.ImpositionState.PlateColumnsCount) / 2 Then
                                For i_pom = 1 To k
                                    ZajmijUzytek(App.Geometry.ImpositionState.PlateColumnsCount - d + 1, e, i_pom, 0, CInt(Me.DGW_ListaPlikowI.Item(0, i + 1).Value))
                                Next
                            End If
                            If d > App.Geometry.ImpositionState.PlateColumnsCount / 2 Then
                                For i_pom = 1 To k
                                    ZajmijUzytek(-(d - App.Geometry.ImpositionState.PlateColumnsCount) + 1, e, i_pom, 0, CInt(Me.DGW_ListaPlikowI.Item(0, i + 1).Value))
                                Next
                            End If
                        End If
                    End If
                End If
            End If


            If CInt(Me.DGW_ListaPlikowI.Item(1, i).Value) Mod 2 = 0 Then
                If i > 0 Then
                    If Me.DGW_ListaPlikowI.Item(6, i - 1).Value = Me.DGW_ListaPlikowI.Item(6, i).Value Then
                        If CInt(Me.DGW_ListaPlikowI.Item(1, i - 1).Value) + 1 = CInt(Me.DGW_ListaPlikowI.Item(1, i).Value) Then
                            If d <= (App.Geometry.ImpositionState.PlateColumnsCount) / 2 Then
                                For i_pom = 1 To k
                                    ZajmijUzytek(App.Geometry.ImpositionState.PlateColumnsCount - d + 1, e, i_pom, 0, CInt(Me.DGW_ListaPlikowI.Item(0, i - 1).Value))
                                Next
                            End If
                            If d > App.Geometry.ImpositionState.PlateColumnsCount / 2 Then
                                For i_pom = 1 To k
                                    ZajmijUzytek(-(d - App.Geometry.ImpositionState.PlateColumnsCount) + 1, e, i_pom, 0, CInt(Me.DGW_ListaPlikowI.Item(0, i - 1).Value))
                                Next
                            End If
                        End If
                    End If
                End If
            End If

        End If


        ' wybrana_strona is set by the viewer mouse-move handlers below. The result in this mode
        ' and the next therefore depends on which viewer the pointer last crossed.
        If SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73024) Then

            i = Me.DGW_ListaPlikowI.CurrentRow.Index

            If CInt(Me.DGW_ListaPlikowI.Item(1, i).Value) Mod 2 = 1 Then
                If i < (Me.DGW_ListaPlikowI.RowCount - 1) Then
                    If Me.DGW_ListaPlikowI.Item(6, i + 1).Value = Me.DGW_ListaPlikowI.Item(6, i).Value Then
                        If CInt(Me.DGW_ListaPlikowI.Item(1, i).Value) + 1 = CInt(Me.DGW_ListaPlikowI.Item(1, i + 1).Value) Then
                            ' The column is mirrored the same way whichever viewer was hovered,
                            ' because -(d - PlateColumnsCount) + 1 equals PlateColumnsCount - d +
                            ' 1. wybrana_strona only switches the fourth argument: 1 for the first
                            ' viewer and 0 for the second. A wybrana_strona other than 0 or 1
                            ' places nothing.
                            If wybrana_strona = 0 Then
                                For i_pom = 1 To k
                                    ZajmijUzytek(App.Geometry.ImpositionState.PlateColumnsCount - d + 1, e, i_pom, 1, CInt(Me.DGW_ListaPlikowI.Item(0, i + 1).Value))
                                Next

                            End If
                            If wybrana_strona = 1 Then
                                For i_pom = 1 To k
                                    ZajmijUzytek(-(d - App.Geometry.ImpositionState.PlateColumnsCount) + 1, e, i_pom, 0, CInt(Me.DGW_ListaPlikowI.Item(0, i + 1).Value))
                                Next
                            End If
                        End If
                    End If
                End If
            End If


            If CInt(Me.DGW_ListaPlikowI.Item(1, i).Value) Mod 2 = 0 Then
                If i > 0 Then
                    If Me.DGW_ListaPlikowI.Item(6, i - 1).Value = Me.DGW_ListaPlikowI.Item(6, i).Value Then
                        ' The even branch repeats the viewer-dependent placement with the previous
                        ' row's column 0 value.
                        If CInt(Me.DGW_ListaPlikowI.Item(1, i - 1).Value) + 1 = CInt(Me.DGW_ListaPlikowI.Item(1, i).Value) Then
                            If wybrana_strona = 0 Then
                                For i_pom = 1 To k
                                    ZajmijUzytek(App.Geometry.ImpositionState.PlateColumnsCount - d + 1, e, i_pom, 1, CInt(Me.DGW_ListaPlikowI.Item(0, i - 1).Value))
                                Next
                            End If
                            If wybrana_strona = 1 Then
                                For i_pom = 1 To k
                                    ZajmijUzytek(-(d - App.Geometry.ImpositionState.PlateColumnsCount) + 1, e, i_pom, 0, CInt(Me.DGW_ListaPlikowI.Item(0, i - 1).Value))
                                Next
                            End If
                        End If
                    End If
                End If
            End If

        End If

        If SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73036) Then

            i = Me.DGW_ListaPlikowI.CurrentRow.Index

            If CInt(Me.DGW_ListaPlikowI.Item(1, i).Value) Mod 2 = 1 Then
                If i < (Me.DGW_ListaPlikowI.RowCount - 1) Then
                    If Me.DGW_ListaPlikowI.Item(6, i + 1).Value = Me.DGW_ListaPlikowI.Item(6, i).Value Then
                        If CInt(Me.DGW_ListaPlikowI.Item(1, i).Value) + 1 = CInt(Me.DGW_ListaPlikowI.Item(1, i + 1).Value) Then
                            ' Both viewer cases mirror the row to PlateRowCount - e + 1. Only the
                            ' fourth argument depends on wybrana_strona.
                            If wybrana_strona = 0 Then
                                For i_pom = 1 To k
                                    ZajmijUzytek(d, App.Geometry.ImpositionState.PlateRowCount - e + 1, i_pom, 1, CInt(Me.DGW_ListaPlikowI.Item(0, i + 1).Value))
                                Next
                            End If
                            If wybrana_strona = 1 Then
                                For i_pom = 1 To k
                                    ZajmijUzytek(d, App.Geometry.ImpositionState.PlateRowCount - e + 1, i_pom, 0, CInt(Me.DGW_ListaPlikowI.Item(0, i + 1).Value))
                                Next
                            End If
                        End If
                    End If
                End If
            End If


            ' The even branch again mirrors the row to PlateRowCount - e + 1 and uses the previous
            ' row's column 0 value.
            If CInt(Me.DGW_ListaPlikowI.Item(1, i).Value) Mod 2 = 0 Then
                If i > 0 Then
                    If Me.DGW_ListaPlikowI.Item(6, i - 1).Value = Me.DGW_ListaPlikowI.Item(6, i).Value Then
                        If CInt(Me.DGW_ListaPlikowI.Item(1, i - 1).Value) + 1 = CInt(Me.DGW_ListaPlikowI.Item(1, i).Value) Then
                            If wybrana_strona = 0 Then
                                For i_pom = 1 To k
                                    ZajmijUzytek(d, App.Geometry.ImpositionState.PlateRowCount - e + 1, i_pom, 1, CInt(Me.DGW_ListaPlikowI.Item(0, i - 1).Value))
                                Next
                            End If
                            If wybrana_strona = 1 Then
                                For i_pom = 1 To k
                                    ZajmijUzytek(d, App.Geometry.ImpositionState.PlateRowCount - e + 1, i_pom, 0, CInt(Me.DGW_ListaPlikowI.Item(0, i - 1).Value))
                                Next
                            End If
                        End If
                    End If
                End If
            End If

        End If


    End Sub

#Region "Scroll Mouse"

    ''' <summary>
    ''' Each wheel event changes the zoom by exactly 1.0 whatever the size of Delta, so a single
    ''' event carrying several notches still counts as one step. A Delta of 0 leaves the zoom
    ''' unchanged.
    ''' </summary>
    Private Sub ZoomViewer1IOnWheel(d As Object, e As MouseEventArgs) Handles Viewer1I.MouseWheel
        If e.Delta > 0 Then
            Viewer1I.Zoom += 1.0
        End If
        If e.Delta < 0 Then
            Viewer1I.Zoom -= 1.0
        End If
    End Sub

    Private Sub ZoomViewer2IOnWheel(d As Object, e As MouseEventArgs) Handles Viewer2I.MouseWheel
        If e.Delta > 0 Then
            Viewer2I.Zoom += 1.0
        End If
        If e.Delta < 0 Then
            Viewer2I.Zoom -= 1.0
        End If
    End Sub

    Private Sub ZoomViewer1MOnWheel(d As Object, e As MouseEventArgs) Handles Viewer1M.MouseWheel
        If e.Delta > 0 Then
            Viewer1M.Zoom += 1.0
        End If
        If e.Delta < 0 Then
            Viewer1M.Zoom -= 1.0
        End If
    End Sub

    Private Sub ZoomViewer2MOnWheel(d As Object, e As MouseEventArgs) Handles Viewer2M.MouseWheel
        If e.Delta > 0 Then
            Viewer2M.Zoom += 1.0
        End If
        If e.Delta < 0 Then
            Viewer2M.Zoom -= 1.0
        End If
    End Sub


    ''' <summary>
    ''' Hovering a viewer gives it focus, and in WinForms the focused control is the one that
    ''' receives MouseWheel events, so the zoom handlers above act on the viewer under the pointer.
    ''' The handler also records viewer 0 in wybrana_strona for PlaceSheetPairs. Nothing changes
    ''' while IsLoading is set.
    ''' </summary>
    Private Sub ActivateViewer1I(d As Object, e As MouseEventArgs) Handles Viewer1I.MouseMove
        If SettingsExport.SettingsExporter.IsLoading = False Then
            Viewer1I.Focus()
            wybrana_strona = 0
            KeyHandling.SheetData.SelectedPage = 0
        End If
    End Sub

    Private Sub ActivateViewer2I(d As Object, e As MouseEventArgs) Handles Viewer2I.MouseMove
        If SettingsExport.SettingsExporter.IsLoading = False Then
            Viewer2I.Focus()
            wybrana_strona = 1
            KeyHandling.SheetData.SelectedPage = 1
        End If
    End Sub


    Private Sub ActivateViewer1M(d As Object, e As MouseEventArgs) Handles Viewer1M.MouseMove
        If SettingsExport.SettingsExporter.IsLoading = False Then
            Viewer1M.Focus()
            wybrana_strona = 0
        End If
    End Sub

    Private Sub ActivateViewer2M(d As Object, e As MouseEventArgs) Handles Viewer2M.MouseMove
        If SettingsExport.SettingsExporter.IsLoading = False Then
            Viewer2M.Focus()
            wybrana_strona = 1
        End If
    End Sub

#End Region


#End Region

#Region "Inne TEF"

#Region "Podgląd miniatur"

    Private Sub ApplyPreviewModeI(d As Object, e As System.EventArgs) Handles btn_PreviewTrueI.Click, btn_PreviewTrueM.Click

        If CallByName(d, StringTable.StringTable.LookupString(44474), CallType.Get) = StringTable.StringTable.LookupString(114272) Then

            ' Checked turns on the Glass progress display and stops re-rendering on zoom-out;
            ' unchecked hides progress and re-renders pages on zoom-out. Both viewers of the pair
            ' get identical settings before Rysuj_ctp_I redraws.
            If btn_PreviewTrueI.Checked = True Then

                Viewer1I.RenderingProgressDisplay = O2S.Components.PDFView4NET.PDFRenderingProgressDisplayMode.Glass

                Viewer2I.RenderingProgressDisplay = O2S.Components.PDFView4NET.PDFRenderingProgressDisplayMode.Glass

                Viewer1I.RenderPageOnZoomOut = False
                Viewer2I.RenderPageOnZoomOut = False


            Else

                Viewer1I.RenderingProgressDisplay = O2S.Components.PDFView4NET.PDFRenderingProgressDisplayMode.None

                Viewer2I.RenderingProgressDisplay = O2S.Components.PDFView4NET.PDFRenderingProgressDisplayMode.None

                Viewer1I.RenderPageOnZoomOut = True
                Viewer2I.RenderPageOnZoomOut = True

            End If

            Rysuj_ctp_I(False)

        End If


        If CallByName(d, StringTable.StringTable.LookupString(44474), CallType.Get) = StringTable.StringTable.LookupString(119078) Then

            ' The M pair follows the same rule and redraws through Rysuj_ctp_M instead.
            If btn_PreviewTrueM.Checked = True Then

                Viewer1M.RenderingProgressDisplay = O2S.Components.PDFView4NET.PDFRenderingProgressDisplayMode.Glass

                Viewer2M.RenderingProgressDisplay = O2S.Components.PDFView4NET.PDFRenderingProgressDisplayMode.Glass

                Viewer1M.RenderPageOnZoomOut = False
                Viewer2M.RenderPageOnZoomOut = False


            Else

                Viewer1M.RenderingProgressDisplay = O2S.Components.PDFView4NET.PDFRenderingProgressDisplayMode.None

                Viewer2M.RenderingProgressDisplay = O2S.Components.PDFView4NET.PDFRenderingProgressDisplayMode.None

                Viewer1M.RenderPageOnZoomOut = True
                Viewer2M.RenderPageOnZoomOut = True

            End If

            Rysuj_ctp_M(False)

        End If

    End Sub

    Private Sub FitViewersToHalfWidthI(d As Object, e As System.EventArgs) Handles btn_PaneleRowne_I.Click, btn_PaneleRowne_M.Click

        If CallByName(d, StringTable.StringTable.LookupString(44474), CallType.Get) = StringTable.StringTable.LookupString(114228) Then
            If Imposition.LayoutCalculator.IsMiddlePageActive Then
                sc_VieweryI.Visible = False
                sc_VieweryI.ColumnStyles.Item(1) = New ColumnStyle(SizeType.Percent, CSng(50.0))
                sc_VieweryI.ColumnStyles.Item(0) = New ColumnStyle(SizeType.Percent, CSng(50.0))

                Viewer2I.Width = Viewer1I.Width

                ' FitHeight is assigned first so that assigning FitWidth is a change from the
                ' current mode, even when the viewer was already in FitWidth.
                Viewer1I.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitHeight
                Viewer1I.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitWidth

                Viewer2I.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitHeight
                Viewer2I.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitWidth

                ' Copying the first viewer's zoom leaves both halves at one zoom even if their fit
                ' calculations differ.
                Viewer2I.Zoom = Viewer1I.Zoom

                sc_VieweryI.Visible = True

            End If

        End If

        If CallByName(d, StringTable.StringTable.LookupString(44474), CallType.Get) = StringTable.StringTable.LookupString(119040) Then
            If Imposition.LayoutCalculator.IsFirstPageActive Then
                sc_VieweryM.Visible = False
                sc_VieweryM.ColumnStyles.Item(1) = New ColumnStyle(SizeType.Percent, CSng(50.0))
                sc_VieweryM.ColumnStyles.Item(0) = New ColumnStyle(SizeType.Percent, CSng(50.0))

                Viewer2M.Width = Viewer1M.Width

                Viewer1M.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitHeight
                Viewer1M.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitWidth

                Viewer2M.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitHeight
                Viewer2M.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitWidth

                Viewer2M.Zoom = Viewer1M.Zoom

                sc_VieweryM.Visible = True

            End If

        End If

    End Sub

#End Region

    ''' <summary>
    ''' When the panel is expanded, both background gradient colours take CP_FilePDF_i.ChunkColor,
    ''' which gives a flat fill. Collapsing it restores the form's BackColor in both.
    ''' </summary>
    Private Sub OnPrintOffsetPanelExpandedChanged(d As Object, e As ExpandedChangeEventArgs) Handles exp_PrzesunieciePolaZadruku_I.ExpandedChanged

        If Me.exp_PrzesunieciePolaZadruku_I.Expanded = True Then
            Me.exp_PrzesunieciePolaZadruku_I.Style.BackColor1.Color = CP_FilePDF_i.ChunkColor
            Me.exp_PrzesunieciePolaZadruku_I.Style.BackColor2.Color = CP_FilePDF_i.ChunkColor
        Else
            Me.exp_PrzesunieciePolaZadruku_I.Style.BackColor1.Color = BackColor
            Me.exp_PrzesunieciePolaZadruku_I.Style.BackColor2.Color = BackColor
        End If

    End Sub

#End Region

#Region "PRZEŁĄCZNIKI"

    Private Sub ResetWorkModeI(d As Object, e As System.EventArgs) Handles btn_SIATKA_I.Click, btn_SIATKA_M.Click

        If CallByName(d, StringTable.StringTable.LookupString(44474), CallType.Get) = StringTable.StringTable.LookupString(69286) Then

            Me.btn_Lupka_I.Checked = False
            Me.btn_WorkMode_I.Checked = False

            Viewer1I.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.None
            Viewer2I.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.None

            Viewer1I.Cursor = Cursors.Default
            Viewer2I.Cursor = Cursors.Default

            Rysuj_ctp(False)
        End If


        If CallByName(d, StringTable.StringTable.LookupString(44474), CallType.Get) = StringTable.StringTable.LookupString(119164) Then

            Me.btn_Lupka_M.Checked = False
            Me.btn_WorkMode_M.Checked = False

            Viewer1M.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.None
            Viewer2M.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.None

            Viewer1M.Cursor = Cursors.Default
            Viewer2M.Cursor = Cursors.Default

            Rysuj_ctp(False)
        End If


    End Sub

    ''' <summary>
    ''' The handler acts only when watermarking is on and pages are not split. The switch then
    ''' enables or disables TLP_PrzesuniecieParzystej_I, and the preview is redrawn; in any other
    ''' state the switch changes nothing here.
    ''' </summary>
    Private Sub UpdateParityOffsetPanel(d As Object, e As System.EventArgs) Handles sb_ParzystaNiezaleznie.ValueChanged

        If App.Geometry.ImpositionState.IsWatermarkEnabled Then
            If App.Geometry.ImpositionState.IsSplitPages = False Then

                If Me.sb_ParzystaNiezaleznie.Value = True Then
                    TLP_PrzesuniecieParzystej_I.Enabled = True
                Else
                    TLP_PrzesuniecieParzystej_I.Enabled = False
                End If

                App.Geometry.ImpositionState.IsSplitPages = False

                Rysuj_ctp(False)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Each change of nud_OstatniaScinka redraws under the same condition as the parity switch:
    ''' watermark on and pages not split.
    ''' </summary>
    Private Sub RedrawIfReady(d As Object, e As System.EventArgs) Handles nud_OstatniaScinka.ValueChanged

        If App.Geometry.ImpositionState.IsWatermarkEnabled Then
            If App.Geometry.ImpositionState.IsSplitPages = False Then

                Rysuj_ctp(False)

            End If
        End If

    End Sub


#End Region

End Class
End Namespace
