' Edits the settings of an overlay form: one base PDF at slot 0 and several overlay items, each
' with its own page range, copy count, offsets and alignment, held in parallel arrays indexed by
' ActiveItemIndex. Most control handlers copy a value into those arrays, then call UpdatePageCount
' to work out the output page total and RebuildPreview to redraw. IsInitialized acts as a gate:
' handlers that check it do nothing while it is False, so controls can be loaded from the arrays
' without writing back or redrawing. The file also draws the millimetre grid and checker
' background used on preview pages.
Imports System.IO
Imports DevComponents.DotNetBar
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports App.Geometry
Namespace Prinera
Partial Public Class Dodatkowe_Nakladacz
    Inherits Office2007Form

#Region "modyfikacje"
    ''' <summary>
    ''' Draws a millimetre grid in three overlaid passes in each direction: thin 0.1 lines every 1
    ''' mm, 0.3 lines every 5 mm and 0.6 lines every 10 mm. A multiple of 10 mm therefore gets all
    ''' three lines and ends up drawn heaviest. The loop counter is ImpositionState.OutputPageCount,
    ''' so that member is overwritten by each call.
    ''' </summary>
    Public Sub Rysuj_Siatke_mm(ByVal MyPage As Page, _
                    ByVal H_strony As Single, ByVal V_strony As Single)
        ' A 30% black CMYK tint with no cyan, magenta or yellow.
        Dim kolor As New CmykColor(0, 0, 0, 0.3)
        ' The bound converts the width from points to millimetres; a 595 pt width gives about 210,
        ' so vertical lines are placed at 0 to 210 mm, each spanning the full height V_strony.
        For ImpositionState.OutputPageCount = 0 To H_strony / 2.8346456692913384
            MyPage.Elements.Add(New Line(ImpositionState.OutputPageCount * 2.8346456692913384, 0, ImpositionState.OutputPageCount * 2.8346456692913384, V_strony + 0 * 2.8346456692913384, 0.1, kolor))
        Next

        For ImpositionState.OutputPageCount = 0 To H_strony / 2.8346456692913384 Step 5
            MyPage.Elements.Add(New Line(ImpositionState.OutputPageCount * 2.8346456692913384, 0, ImpositionState.OutputPageCount * 2.8346456692913384, V_strony + 0 * 2.8346456692913384, 0.3, kolor))
        Next

        For ImpositionState.OutputPageCount = 0 To H_strony / 2.8346456692913384 Step 10
            MyPage.Elements.Add(New Line(ImpositionState.OutputPageCount * 2.8346456692913384, 0, ImpositionState.OutputPageCount * 2.8346456692913384, V_strony + 0 * 2.8346456692913384, 0.6, kolor))
        Next

        ' Horizontal lines mirror the vertical passes, each spanning the full width H_strony.
        For ImpositionState.OutputPageCount = 0 To (V_strony + 0) / 2.8346456692913384
            MyPage.Elements.Add(New Line(0, ImpositionState.OutputPageCount * 2.8346456692913384, H_strony + 0 * 2.8346456692913384, ImpositionState.OutputPageCount * 2.8346456692913384, 0.1, kolor))
        Next

        For ImpositionState.OutputPageCount = 0 To (V_strony + 0) / 2.8346456692913384 Step 5
            MyPage.Elements.Add(New Line(0, ImpositionState.OutputPageCount * 2.8346456692913384, H_strony + 0 * 2.8346456692913384, ImpositionState.OutputPageCount * 2.8346456692913384, 0.3, kolor))
        Next

        For ImpositionState.OutputPageCount = 0 To (V_strony + 0) / 2.8346456692913384 Step 10
            MyPage.Elements.Add(New Line(0, ImpositionState.OutputPageCount * 2.8346456692913384, H_strony + 0 * 2.8346456692913384, ImpositionState.OutputPageCount * 2.8346456692913384, 0.6, kolor))
        Next
    End Sub

    ''' <summary>
    ''' There are three sources for the total, in priority order: the custom-size page count, the
    ''' base file's page range times the multiplier, or zero when no base file is set. The result
    ''' also sets the preview page limit and whether the execute button is enabled.
    ''' </summary>
    Private Sub UpdatePageCount()
        If Me.IsInitialized Then
            If SB_RozmiarStronyDefiniowany.Value Then
                Me.TotalPages = CInt(Me.II_IloscStronDefiniowany.Value)
                lblIloscStron.Text = CStr(TotalPages)
            ElseIf Not Me.FilePaths(0) = "" Then
                ' A single-page range (from equals to) yields just the multiplier, so one base
                ' page is repeated that many times.
                If Not Me.ItemToPages(0) = Me.ItemFromPages(0) Then
                    If ItemToPages(0) >= ItemFromPages(0) Then
                        TotalPages = ItemToPages(0) - ItemFromPages(0) + 1
                    End If
                    If ItemToPages(0) < ItemFromPages(0) Then
                        ' A reversed range is still counted inclusively; from 5 to 2 gives |2 - 5
                        ' - 1| = 4 pages, the same as 5 - 2 + 1.
                        TotalPages = Math.Abs(ItemToPages(0) - ItemFromPages(0) - 1)
                    End If
                    TotalPages *= Me.II_MnoznikBazowy.Value
                    lblIloscStron.Text = CStr(TotalPages)
                Else
                    TotalPages = CInt(Me.II_MnoznikBazowy.Value)
                    lblIloscStron.Text = CStr(TotalPages)
                End If
            Else
                Me.TotalPages = 0
                lblIloscStron.Text = CStr(TotalPages)
            End If

            ' The preview selector keeps a maximum of at least 1 even when there are no pages.
            If TotalPages = 0 Then
                Me.II_PokazStrone.Maximum = 1
            Else
                Me.II_PokazStrone.Maximum = TotalPages
            End If
            If TotalPages = 0 Then
                Me.ButtonX_Wykonaj.Enabled = False
            Else
                Me.ButtonX_Wykonaj.Enabled = True
            End If
            ' Runs after TotalPages is final, so Wypelnij_tablice_stron sees the new count.
            Wypelnij_tablice_stron()
        End If
    End Sub

    ''' <summary>
    ''' Custom size and the base PDF are alternatives; only one of their group panels is shown at a
    ''' time, and the page count is recomputed for the mode that is now active.
    ''' </summary>
    Private Sub OnCustomSizeToggled(ByVal sender As Object, ByVal e As System.EventArgs) Handles SB_RozmiarStronyDefiniowany.ValueChanged
        If SB_RozmiarStronyDefiniowany.Value = True Then
            GP_WlasneRozmiary.Visible = True
            GP_Podklad.Visible = False
        Else
            GP_WlasneRozmiary.Visible = False
            GP_Podklad.Visible = True
        End If
        UpdatePageCount()
        RebuildPreview()
    End Sub

    Private Sub OnTextVariableGeneratorClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Generator_Zmiennej_Tekstowej.ShowDialog()
    End Sub

    Private Sub OnOptionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles II_IloscStronDefiniowany.ValueChanged
        If IsInitialized Then
            UpdatePageCount()
            RebuildPreview()
        End If
    End Sub

#End Region

    Private Sub OnBitmapConverterClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Dodatkowe_KonwersjaBitmap.ShowDialog()
    End Sub

    Private Sub OnCloseClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub OnApplyToAllChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ApplyToAllSwitch.ValueChanged
        If IsInitialized Then
            ' The switch value is stored per overlay item, then the page arrays and the preview
            ' are rebuilt.
            Me.IsFixedPage(Me.ActiveItemIndex) = ApplyToAllSwitch.Value
            Wypelnij_tablice_stron()
            RebuildPreview()
        End If
    End Sub


    Private Sub OnBrowseBasePdfClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ButtonX_OtworzPodklad.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.BasePdfPath = OpenFileDialog1.FileName
            ' The chosen file is passed through ConvertSourceToPdf, and its result replaces the
            ' raw path. An empty result aborts the load, and the form is re-enabled before
            ' exiting.
            Me.BasePdfPath = ImpositionState.ConvertSourceToPdf(OpenFileDialog1.FileName, 1)
            If BasePdfPath = "" Then
                Me.Enabled = True
                Exit Sub
            End If

            ' The page count comes from ImpositionState.SourcePageCountText after the conversion,
            ' so the initial range covers the whole file (1 to the count).
            Me.ItemToPages(0) = CInt(ImpositionState.SourcePageCountText)
            Me.ItemFromPages(0) = 1
            ' Maximums are set before values so the new values fit the new range; setting the
            ' values also raises the from/to handlers below.
            Me.II_DoStronyBazowy.Maximum = Me.ItemToPages(0)
            Me.II_OdStronyBazowy.Maximum = Me.ItemToPages(0)
            Me.II_DoStronyBazowy.Value = Me.ItemToPages(0)
            Me.II_OdStronyBazowy.Value = 1
            Me._fileNames(0) = IO.Path.GetFileName(Me.BasePdfPath)
            Me.FilePaths(0) = BasePdfPath
            Me.lbl_PdfBazowyNazwa.Text = Me._fileNames(0)
            UpdatePageCount()
            RebuildPreview()
            Me.GP_Podklad.Text = My.Resources.ResourceStrings.txtPlik & "Definicja podkładu" & ": " & _
                                 ImpositionState.SourcePageCountText & ": "
        End If
        Me.Refresh()
    End Sub

    Private Sub OnBasePageToChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        II_DoStronyBazowy.ValueChanged
        Me.ItemToPages(0) = CInt(II_DoStronyBazowy.Value)
        UpdatePageCount()
        RebuildPreview()
    End Sub

    Private Sub OnBasePageFromChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        II_OdStronyBazowy.ValueChanged
        Me.ItemFromPages(0) = CInt(II_OdStronyBazowy.Value)
        UpdatePageCount()
        RebuildPreview()
    End Sub

    Private Sub OnBaseMultiplierChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        II_MnoznikBazowy.ValueChanged
        UpdatePageCount()
    End Sub

    Private Sub OnSelectedItemChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles item1.Click, _
        item2.Click, item3.Click, item4.Click, item5.Click, item6.Click, item7.Click, item8.Click
        ' The clicked radial item supplies the menu symbol and colours. The active index is taken
        ' from the last character of its text, so an item whose ToString ends in "3" selects index
        ' 3.
        Me.rmPlik.Symbol = sender.Name
        rmPlik.Colors.RadialMenuButtonBackground = sender.BackColor
        rmPlik.Colors.RadialMenuButtonBorder = sender.ForeColor
        Me.ActiveItemIndex = Strings.Right(sender.ToString, 1)

        Label_S0.Text = Me._fileNames(ActiveItemIndex)
        ' An empty file name means no overlay is assigned to that slot; the editing panels are
        ' disabled instead of loaded.
        If Not Label_S0.Text = "" Then
            Me.tlp_Wezel.Enabled = True
            Me.NodeCoordinatesLayoutPanel.Enabled = True
            Me.tlp_ZakresStron.Enabled = True
            Me.OptionsLayoutPanel.Enabled = True

            ' IsInitialized is cleared while controls are filled from the arrays for this item, so
            ' handlers that check it do not write those values back into the arrays or rebuild the
            ' preview mid-load. It is set again only at the end.
            Me.IsInitialized = False
            Me.II_Do_strony_0.Maximum = Me.FileGroups(Me.ActiveItemIndex)
            Me.II_Od_strony_0.Maximum = Me.FileGroups(Me.ActiveItemIndex)
            Me.II_Do_strony_0.Value = Me.ItemToPages(Me.ActiveItemIndex)
            Me.II_Od_strony_0.Value = Me.ItemFromPages(Me.ActiveItemIndex)
            Me.II_Zacznij_Od.Value = Me.ItemCopyCounts(Me.ActiveItemIndex)
            Me.ApplyToAllSwitch.Value = IsFixedPage(ActiveItemIndex)
            ' The switch can only be changed when the item's range is a single page.
            If ItemToPages(Me.ActiveItemIndex) = Me.ItemFromPages(Me.ActiveItemIndex) Then
                Me.ApplyToAllSwitch.Enabled = True
            Else
                Me.ApplyToAllSwitch.Enabled = False
            End If

            Me.gp_NazwaNakladany.Text = My.Resources.ResourceStrings.txtPlik & "Definicja nakładki " & CStr(Me.FileGroups(Me.ActiveItemIndex)) & ": "
            Me.DI_pion_0.Value = Me._verticalOffsets(Me.ActiveItemIndex)
            Me.DI_poziom_0.Value = Me._horizontalOffsets(Me.ActiveItemIndex)
            Me.HorizontalAlignCombo.SelectedItem = Me._horizontalAlignments(Me.ActiveItemIndex)
            Me.VerticalAlignCombo.SelectedItem = Me._verticalAlignments(Me.ActiveItemIndex)
            Me.IsInitialized = True
        Else
            Me.tlp_Wezel.Enabled = False
            Me.NodeCoordinatesLayoutPanel.Enabled = False
            Me.tlp_ZakresStron.Enabled = False
            Me.OptionsLayoutPanel.Enabled = False
            Me.gp_NazwaNakladany.Text = My.Resources.ResourceStrings.txtPlik & "Brak przypisanego pliku"
        End If
    End Sub

    Private Sub OnClearBaseClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        ButtonX_KasujPodklad.Click
        ' Resetting the range and clearing FilePaths(0) makes UpdatePageCount take the zero-pages
        ' branch. Clearing the label raises OnBaseNameChanged, which disables the clear and view
        ' buttons.
        Me.ItemToPages(0) = 1
        Me.ItemFromPages(0) = 1
        Me.II_DoStronyBazowy.Value = 1
        Me.II_OdStronyBazowy.Value = 1
        Me._fileNames(0) = ""
        Me.FilePaths(0) = ""
        Me.lbl_PdfBazowyNazwa.Text = ""
        Me.GP_Podklad.Text = My.Resources.ResourceStrings.txtPlik & "Brak przypisanego pliku"
        UpdatePageCount()
    End Sub

    Private Sub OnOpenBaseFileClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        ButtonX_PodgladPodklad.Click
        ' Opens the base file with the application Windows associates with its type.
        Process.Start(Me.FilePaths(0))
    End Sub

    Private Sub OnMultiplierStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        II_MnoznikBazowy.EnabledChanged
        ' The label's enabled state follows the multiplier input.
        Me.LabelX2.Enabled = II_MnoznikBazowy.Enabled
    End Sub

    Private Sub OnPreviewPageChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        II_PokazStrone.ValueChanged
        RebuildPreview()
    End Sub


    Private Sub OnBaseNameChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        lbl_PdfBazowyNazwa.TextChanged
        ' The clear and view buttons are only usable while a base file name is shown.
        If Not lbl_PdfBazowyNazwa.Text = "" Then
            ButtonX_KasujPodklad.Enabled = True
            ButtonX_PodgladPodklad.Enabled = True
        Else
            ButtonX_KasujPodklad.Enabled = False
            ButtonX_PodgladPodklad.Enabled = False
        End If
    End Sub

    Private Sub OnSettingsRefresh(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        btn_SIATKA.Click, btn_TB.Click
        RebuildPreview()
    End Sub

    Private Sub OnStartFromValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        II_Zacznij_Od.ValueChanged

        If IsInitialized Then
            ' Stored per active item; the page arrays are rebuilt because this value changes them,
            ' not just the drawing.
            Me.ItemCopyCounts(Me.ActiveItemIndex) = CInt(II_Zacznij_Od.Value)
            Wypelnij_tablice_stron()
            RebuildPreview()
        End If
    End Sub

    Private Sub OnHorizontalOffsetChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        DI_poziom_0.ValueChanged
        If IsInitialized Then
            ' Only the active item's offset changes; the others keep their stored values.
            Me._horizontalOffsets(ActiveItemIndex) = DI_poziom_0.Value
            RebuildPreview()
        End If
    End Sub

    Private Sub OnVerticalOffsetChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DI_pion_0.ValueChanged
        If IsInitialized Then
            Me._verticalOffsets(ActiveItemIndex) = DI_pion_0.Value
            RebuildPreview()
        End If
    End Sub

    ''' <summary>
    ''' Covers the page with 1 mm squares; the number of rows and columns comes from
    ''' CurrentPage.Dimensions converted to millimetres.
    ''' </summary>
    Private Sub DrawCheckerBackground(ByVal MyPage As Page, _
                    ByVal H_strony As Single, ByVal V_strony As Single)
        Dim i, n As Integer

        n = 0
        ' Squares are placed at every 1 mm step, and each is 1 mm (about 2.83 pt) wide.
        ' Neighbouring squares therefore touch without overlapping.
        For i = 0 To (CurrentPage.Dimensions.Width / 2.8346456692913384)
            For n = 0 To (CurrentPage.Dimensions.Height / 2.8346456692913384)
                ' The colour follows the parity of the row and column. The light one is used when both
                ' have the same parity and the dark one when they differ, which gives the alternating
                ' checker.
                If n Mod 2 = 0 Then
                    If i Mod 2 = 0 Then
                        MyPage.Elements.Add(New Rectangle(i * 2.8346457, n * 2.8346457, (1 * 2.8346457), (1 * 2.8346457), 0, _checkerLightColor))
                    End If
                    If i Mod 2 = 1 Then
                        MyPage.Elements.Add(New Rectangle(i * 2.8346457, n * 2.8346457, (1 * 2.8346457), (1 * 2.8346457), 0, _checkerDarkColor))
                    End If
                End If
                If n Mod 2 = 1 Then
                    If i Mod 2 = 0 Then
                        MyPage.Elements.Add(New Rectangle(i * 2.8346457, n * 2.8346457, (1 * 2.8346457), (1 * 2.8346457), 0, _checkerDarkColor))
                    End If
                    If i Mod 2 = 1 Then
                        MyPage.Elements.Add(New Rectangle(i * 2.8346457, n * 2.8346457, (1 * 2.8346457), (1 * 2.8346457), 0, _checkerLightColor))
                    End If
                End If
            Next
        Next
    End Sub
End Class
End Namespace
