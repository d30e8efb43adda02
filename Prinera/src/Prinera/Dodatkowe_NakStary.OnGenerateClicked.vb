' Builds a one-page test imposition PDF from up to ten source-file slots (indices 0 to 9) and
' drives the form controls around it. UpdatePageRangeState turns the slot controls into a page
' count shown in lblIloscStron, and that label in turn enables or disables the run buttons.
' OnGenerateClicked reads the slot arrays, PageMatrix and ActiveFileIndex to stack imported pages
' on one page, optionally overlays the grid from Rysuj_Siatke_mm, then saves and opens the file.
' SettingsExporter.CurrentPage is shared state: each TryMeasureFilePage call is followed by reads
' of its CropBox or TrimBox.
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Public Class Dodatkowe_NakStary
    Inherits DevComponents.DotNetBar.Office2007Form
    ''' <summary>
    ''' Reused for every imported page placed on the output page; each new instance replaces the
    ''' reference only after the previous one has been added to CurrentPage.Elements.
    ''' </summary>
    Private Dynamicznyobszar As ceTe.DynamicPDF.Merger.ImportedPageArea

    ''' <summary>
    ''' Draws a grid across the whole page with lines spaced one UnitScale apart, starting at 0;
    ''' vertical lines span the full height V_strony and horizontal lines the full width H_strony.
    ''' ImpositionState.OutputPageCount serves as the loop counter, so its shared value is
    ''' overwritten and is left at the last counter value once the method returns.
    ''' </summary>
    Public Sub Rysuj_Siatke_mm(ByVal MyPage As ceTe.DynamicPDF.Page,
                                 ByVal H_strony As Single, ByVal V_strony As Single)

        Dim outlineColor As New ceTe.DynamicPDF.CmykColor(0.0F, 0.0F, 0.0F, 0.3F)

        ' For a width of exactly 12 UnitScale, i runs 0 to 12, giving 13 thin vertical lines at x
        ' = i * UnitScale.
        For ImpositionState.OutputPageCount = 0 To H_strony / SettingsExporter.UnitScale Step +1
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((ImpositionState.OutputPageCount * SettingsExporter.UnitScale), (0 * SettingsExporter.UnitScale), (ImpositionState.OutputPageCount * SettingsExporter.UnitScale), V_strony + 0 * SettingsExporter.UnitScale, 0.1F, outlineColor))
        Next
        ' The three passes overlay lines at multiples of 5 and 10 with widths 0.3 and 0.6 on top
        ' of the 0.1 lines. With a 12 mm width, this pass draws at i = 0, 5 and 10.
        For ImpositionState.OutputPageCount = 0 To H_strony / SettingsExporter.UnitScale Step +5
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((ImpositionState.OutputPageCount * SettingsExporter.UnitScale), (0 * SettingsExporter.UnitScale), (ImpositionState.OutputPageCount * SettingsExporter.UnitScale), V_strony + 0 * SettingsExporter.UnitScale, 0.3F, outlineColor))
        Next
        For ImpositionState.OutputPageCount = 0 To H_strony / SettingsExporter.UnitScale Step +10
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((ImpositionState.OutputPageCount * SettingsExporter.UnitScale), (0 * SettingsExporter.UnitScale), (ImpositionState.OutputPageCount * SettingsExporter.UnitScale), V_strony + 0 * SettingsExporter.UnitScale, 0.6F, outlineColor))
        Next

        ' The horizontal passes mirror the vertical ones, with 0.1, 0.3 and 0.6 widths at every
        ' 1st, 5th and 10th step measured from y = 0.
        For ImpositionState.OutputPageCount = 0 To (V_strony + 0) / SettingsExporter.UnitScale Step +1
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((0 * SettingsExporter.UnitScale), (ImpositionState.OutputPageCount * SettingsExporter.UnitScale), H_strony + 0 * SettingsExporter.UnitScale, (ImpositionState.OutputPageCount * SettingsExporter.UnitScale), 0.1F, outlineColor))
        Next
        For ImpositionState.OutputPageCount = 0 To (V_strony + 0) / SettingsExporter.UnitScale Step +5
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((0 * SettingsExporter.UnitScale), (ImpositionState.OutputPageCount * SettingsExporter.UnitScale), H_strony + 0 * SettingsExporter.UnitScale, (ImpositionState.OutputPageCount * SettingsExporter.UnitScale), 0.3F, outlineColor))
        Next
        For ImpositionState.OutputPageCount = 0 To (V_strony + 0) / SettingsExporter.UnitScale Step +10
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((0 * SettingsExporter.UnitScale), (ImpositionState.OutputPageCount * SettingsExporter.UnitScale), H_strony + 0 * SettingsExporter.UnitScale, (ImpositionState.OutputPageCount * SettingsExporter.UnitScale), 0.6F, outlineColor))
        Next
    End Sub
    ''' <summary>
    ''' Works out how many pages the run will produce and writes that number to lblIloscStron, which
    ''' UpdateActionButtons watches. It does nothing until IsInitialized is set, so events raised
    ''' while the form is being built are ignored.
    ''' </summary>
    Private Sub UpdatePageRangeState()
        Dim u As Integer
        Dim poczatek As Integer
        If IsInitialized = False Then Exit Sub


        ' With a custom page size, the count comes straight from NUD_ilosc_stron_NK, and the range
        ' input of every slot that has a file stays enabled.
        If SB_RozmiarStronyDefiniowany.Value = True Then
            lblIloscStron.Text = NUD_ilosc_stron_NK.Value
            u = 0
            Do
                If Me.FileNameLabels(u).Text <> "" Then
                    PageRangeInputs(u).Enabled = True
                End If
                u = u + 1
            Loop Until u > 9
            Exit Sub
        End If


        ' jezeli nie uzywamy SB_RozmiarStronyDefiniowany.Value
        lblIloscStron.Text = 0

        ' With no custom size, the label reads 1 as soon as any slot has a file name, and 0 if
        ' none do.
        u = 0
        Do

            If FileNameLabels(u).Text <> "" Then

                PageRangeInputs(u).Enabled = True
                lblIloscStron.Text = 1

            End If

            u = u + 1
        Loop Until u > 9

        u = 0
        Do
            ' Only the first slot that has a file and is not excluded sets the count; the Exit Sub
            ' at the end of this block skips every later slot.
            If FileNameLabels(u).Text <> "" And ExcludeSwitches(u).Value = False Then

                ' Counts pages inclusively in either direction: FirstPage 10 and From 3 gives 10 -
                ' 3 + 1 = 8, and FirstPage 3 and From 10 gives |3 - 10 - 1| = 8.
                If FirstPageInputs(u).Value >= FromInputs(u).Value Then
                    poczatek = FirstPageInputs(u).Value - FromInputs(u).Value + 1
                End If

                If FirstPageInputs(u).Value < FromInputs(u).Value Then
                    poczatek = System.Math.Abs(FirstPageInputs(u).Value - FromInputs(u).Value - 1)
                End If

                PageRangeInputs(u).Enabled = False
                lblIloscStron.Text = poczatek
                Exit Sub
            End If
            u = u + 1
        Loop Until u > 9

        ' Reached only when no loaded slot is non-excluded, because the loop above exits
        ' otherwise. ActiveFileIndex is then set to the lowest slot that has a file, and it is
        ' left unchanged if no slot has one.
        If SB_RozmiarStronyDefiniowany.Value = False Then
            u = 0
            Do
                If FileNameLabels(u).Text <> "" Then
                    ActiveFileIndex = u
                    Exit Sub
                End If
                u = u + 1
            Loop Until u > 9
        End If


    End Sub

    ''' <summary>
    ''' Shows the custom-size panel only while the switch is on, then recounts, because the count
    ''' source depends on this switch.
    ''' </summary>
    Private Sub OnCustomSizeToggled(d As Object, e As EventArgs) Handles SB_RozmiarStronyDefiniowany.ValueChanged
        GP_WlasneRozmiary.Visible = SB_RozmiarStronyDefiniowany.Value
        UpdatePageRangeState()
    End Sub
    Private Sub OnShowTextVariableGenerator(d As Object, e As EventArgs) Handles ButtonX1.Click
        Generator_Zmiennej_Tekstowej.ShowDialog()
    End Sub
    Private Sub OnPageCountChanged(d As Object, e As EventArgs) Handles NUD_ilosc_stron_NK.ValueChanged
        UpdatePageRangeState()
    End Sub
    Private Sub UpdateProgressLayout(d As Object, e As EventArgs) Handles ProgressBar_Postep.VisibleChanged
        If ProgressBar_Postep.Visible = True Then
            MainLayoutPanel.Dock = DockStyle.Fill
            ProgressIndicator.Visible = True
            ProgressIndicator.IsRunning = True
        Else
            MainLayoutPanel.Dock = DockStyle.None
            ProgressIndicator.Visible = False
            ProgressIndicator.IsRunning = False
        End If
    End Sub
    Private Sub OnShowBitmapConversion(d As Object, e As EventArgs) Handles ButtonX2.Click
        Dodatkowe_KonwersjaBitmap.ShowDialog()
    End Sub
    Private Sub OnCloseClicked(d As Object, e As EventArgs) Handles ButtonX_Anuluj.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The slot index is the last character of the sender's late-bound Name, so CHB_all7 maps to
    ''' index 7. This only works while the names end in a single digit matching the array position.
    ''' </summary>
    Private Sub OnSwitchToggled(d As Object, e As EventArgs) Handles CHB_all9.ValueChanged,
                CHB_all8.ValueChanged, CHB_all7.ValueChanged, CHB_all6.ValueChanged, CHB_all5.ValueChanged, CHB_all4.ValueChanged, CHB_all3.ValueChanged,
                CHB_all2.ValueChanged, CHB_all1.ValueChanged, CHB_all0.ValueChanged
        PageRangeInputs(Microsoft.VisualBasic.Right(d.Name, 1)).Enabled =
        Not ExcludeSwitches(Microsoft.VisualBasic.Right(d.Name, 1)).Value

        UpdatePageRangeState()
    End Sub
    ''' <summary>
    ''' Warns only when optimisation is switched on and the main form's warning flag is still set.
    ''' Both dialog outcomes do the same thing: the flag is cleared only if "don't show again" was
    ''' ticked, and the switch keeps its new value either way.
    ''' </summary>
    Private Sub OnOptimizationChanged(d As Object, e As EventArgs) Handles ChB_Optymalizacja.ValueChanged
        If ChB_Optymalizacja.Value = True Then
            If Form_Glowna.Komunikat_sb_Optymalizacja = True Then
                If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtKomunikatOptymalizacjaON, My.Resources.ResourceStrings.txtOstrzezenie, "", "", CultureInfo.txt_Tak, "?"c, True) = DialogResult.Cancel Then

                    If DialogForm.ChB_NiePokazujKomunikatu.Checked = True Then
                        Form_Glowna.Komunikat_sb_Optymalizacja = False
                    End If
                Else
                    If DialogForm.ChB_NiePokazujKomunikatu.Checked = True Then
                        Form_Glowna.Komunikat_sb_Optymalizacja = False
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Generates the test imposition to a fixed file name and opens it. Wypelnij_tablice_stron runs
    ''' before PageMatrix is read. The For loop starts and ends at the same value, the page count \
    ''' 2, so it runs once; with a count of 5, licznik is 2.
    ''' </summary>
    Private Sub OnGenerateClicked(d As Object, e As EventArgs) Handles ButtonX_WykonajTest.Click
        Me.Cursor = Cursors.WaitCursor
        Dim T_strona_X(9) As Single
        Dim T_strona_Y(9) As Single
        CancelPending = False
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Me.Refresh()
        Wypelnij_tablice_stron()
        For licznik = CInt(lblIloscStron.Text) \ 2 To CInt(lblIloscStron.Text) \ 2
            ' If a cancel has been requested, OK aborts and resets the progress bar and cursor;
            ' any other answer clears the request and carries on.
            If CancelPending = True Then
                If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                    ProgressBar_Postep.Visible = False
                    ProgressBar_Postep.Value = 0
                    ProgressBar_Postep.Text = ""
                    Me.Cursor = Cursors.Default
                    Exit Sub
                Else
                    CancelPending = False
                End If
            End If
            Dim document As ceTe.DynamicPDF.Document
            document = New ceTe.DynamicPDF.Document()
            Me.Refresh()
            Dim u As Integer
            ' Without a custom size, the active file's page becomes the base. The output page
            ' takes that page's crop-box size, and its trim box is moved to the page gaps: a gap
            ' of 10 and a trim width of 200 give TrimBox Left 10 and Right 210.
            If SB_RozmiarStronyDefiniowany.Value = False Then
                SettingsExporter.TryMeasureFilePage(FilePaths(ActiveFileIndex), PageMatrix(ActiveFileIndex, licznik), True)
                CurrentPage = New ceTe.DynamicPDF.Page(SettingsExporter.CurrentPage.CropBox.Width, SettingsExporter.CurrentPage.CropBox.Height, 0)


                Dim myDimensions1 As New ceTe.DynamicPDF.ExtendedPageDimensions(CurrentPage.Dimensions.Edge, CurrentPage.Dimensions.Body)
                myDimensions1.TopMargin = 0F
                myDimensions1.BottomMargin = 0F

                myDimensions1.LeftMargin = 0F
                myDimensions1.RightMargin = 0F
                '-- Set the size of the TrimBox
                myDimensions1.TrimBox.Width = SettingsExporter.CurrentPage.TrimBox.Width
                myDimensions1.TrimBox.Height = SettingsExporter.CurrentPage.TrimBox.Height
                '-- Set the y-coordinate of the TrimBox's top
                myDimensions1.TrimBox.Top = ImpositionState.PageGapTop

                '-- Set the y-coordinate of the TrimBox's bottom
                myDimensions1.TrimBox.Bottom = myDimensions1.TrimBox.Top + SettingsExporter.CurrentPage.TrimBox.Height
                '-- Set the x-coordinate of the TrimBox's left side
                myDimensions1.TrimBox.Left = ImpositionState.PageGapLeft
                '-- Set the x-coordinate of the TrimBox's right side
                myDimensions1.TrimBox.Right = myDimensions1.TrimBox.Left + SettingsExporter.CurrentPage.TrimBox.Width
                '-- Set the page's dimensions to the ExtendedPageDimensions object
                CurrentPage.Dimensions = myDimensions1


                ' The base page is imported at the origin at scale 1 and stretched to the full
                ' crop box, so every later slot is drawn over it.
                Dynamicznyobszar = New ceTe.DynamicPDF.Merger.ImportedPageArea(FilePaths(ActiveFileIndex), PageMatrix(ActiveFileIndex, licznik), 0.0F, 0.0F, 1.0F)
                Dynamicznyobszar.Width = SettingsExporter.CurrentPage.CropBox.Width
                Dynamicznyobszar.Height = SettingsExporter.CurrentPage.CropBox.Height
                CurrentPage.Elements.Add(Dynamicznyobszar)
            End If

            If SB_RozmiarStronyDefiniowany.Value = True Then
                CurrentPage = New ceTe.DynamicPDF.Page(NUD_szerokosc_strony_NK.Value * SettingsExporter.UnitScale, NUD_wysokosc_strony_NK.Value * SettingsExporter.UnitScale, 0)
            End If

            ' When the active file already supplies the base page, the loop starts at the slot
            ' after it so that page is not imported twice; slots with a lower index are not
            ' visited at all. A custom page starts at slot 0.
            If SB_RozmiarStronyDefiniowany.Value = False Then
                u = ActiveFileIndex + 1
            Else
                u = 0
            End If

            Dim x As Integer
            For x = u To 9 Step +1
                If FilePaths(x) <> Nothing Then
                    ' T_strona_X and T_strona_Y cache each slot's crop-box size. On later loop
                    ' values, a slot is measured again only if its page number changed from the
                    ' previous value or its width is still 0. A PageMatrix entry of 0 means the
                    ' slot has no page here, so nothing is placed for it.
                    If licznik = 0 AndAlso PageMatrix(x, licznik) <> 0 Then
                        SettingsExporter.TryMeasureFilePage(FilePaths(x), PageMatrix(x, licznik), True)
                        T_strona_X(x) = SettingsExporter.CurrentPage.CropBox.Width
                        T_strona_Y(x) = SettingsExporter.CurrentPage.CropBox.Height
                    End If
                    If licznik > 0 AndAlso PageMatrix(x, licznik) <> 0 Then
                        If PageMatrix(x, licznik) <> PageMatrix(x, licznik - 1) OrElse T_strona_X(x) = 0 Then
                            SettingsExporter.TryMeasureFilePage(FilePaths(x), PageMatrix(x, licznik), True)
                            T_strona_X(x) = SettingsExporter.CurrentPage.CropBox.Width
                            T_strona_Y(x) = SettingsExporter.CurrentPage.CropBox.Height
                        End If
                    End If
                    If PageMatrix(x, licznik) <> 0 Then
                        Dim PozX As Single = 0.0F
                        Dim PozY As Single = 0.0F
                        ' The offset, in UnitScale units, marks the page's left edge, centre or
                        ' right edge depending on the alignment text. With offset 50 and centre
                        ' alignment, PozX = 50 * UnitScale - width / 2; if the text matches none
                        ' of the three strings, PozX stays 0.
                        If _horizontalAlignBoxes(x).Text = My.Resources.ResourceStrings.LocalizedTextL Then PozX = XOffsetInputs(x).Value * SettingsExporter.UnitScale
                        If _horizontalAlignBoxes(x).Text = My.Resources.ResourceStrings.LocalizedTextC Then PozX = (XOffsetInputs(x).Value * SettingsExporter.UnitScale) - (T_strona_X(x) / 2)
                        If _horizontalAlignBoxes(x).Text = My.Resources.ResourceStrings.LocalizedTextP Then PozX = (XOffsetInputs(x).Value * SettingsExporter.UnitScale) - T_strona_X(x)


                        ' The vertical alignment mirrors the horizontal: the G, C and D texts
                        ' place the offset at the top, middle or bottom of the imported page.
                        If _verticalAlignBoxes(x).Text = My.Resources.ResourceStrings.LocalizedTextG Then PozY = YOffsetInputs(x).Value * SettingsExporter.UnitScale
                        If _verticalAlignBoxes(x).Text = My.Resources.ResourceStrings.LocalizedTextC Then PozY = (YOffsetInputs(x).Value * SettingsExporter.UnitScale) - (T_strona_Y(x) / 2)
                        If _verticalAlignBoxes(x).Text = My.Resources.ResourceStrings.LocalizedTextD Then PozY = (YOffsetInputs(x).Value * SettingsExporter.UnitScale) - T_strona_Y(x)

                        Dynamicznyobszar = New ceTe.DynamicPDF.Merger.ImportedPageArea(FilePaths(x), PageMatrix(x, licznik), PozX, PozY, 1.0F)
                        Dynamicznyobszar.Width = T_strona_X(x)
                        Dynamicznyobszar.Height = T_strona_Y(x)
                        CurrentPage.Elements.Add(Dynamicznyobszar)
                    End If
                End If
            Next
            ' The grid is added after all imported pages, so it sits later in the page's element
            ' list.
            If SB_SiatkaMM.Value = True Then
                Rysuj_Siatke_mm(CurrentPage, CurrentPage.Dimensions.Width, CurrentPage.Dimensions.Height)
            End If
            If SettingsExporter.IsMergeEnabled = True Then
                SettingsExporter.DecorateWithSecondaryArea(CurrentPage)
            End If
            document.Pages.Add(CurrentPage)
            document.Producer = SettingsExporter.ProducerName
            document.Creator = SettingsExporter.CreatorName
            SettingsExporter.OutputFileSuffix = CultureInfo.txt_Impozycja_N
            ' Repeats the preparation until it succeeds, but gives up and resets the UI as soon as
            ' the output file is reported locked. The second lock check below covers the case
            ' where preparation succeeded but the lock flag is still set.
            While Not ImpositionState.TryPrepareOutputFile(SettingsExporter.BasePath & "\PDF\Wynikowe\" & CultureInfo.txt_Test & SettingsExporter.OutputFileSuffix & CultureInfo.pdf)
                If ImpositionState.IsOutputFileLocked = True Then
                    ProgressBar_Postep.Visible = False
                    ProgressBar_Postep.Text = ""
                    ProgressBar_Postep.Value = 0
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End While
            If ImpositionState.IsOutputFileLocked = True Then
                ProgressBar_Postep.Visible = False
                ProgressBar_Postep.Text = ""
                ProgressBar_Postep.Value = 0
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' ChB_Optymalizacja decides whether the save is optimised; the path matches the one
            ' prepared above and the one opened after the loop.
            SettingsExporter.SaveDocument(document, SettingsExporter.BasePath & "\PDF\Wynikowe\" & CultureInfo.txt_Test & SettingsExporter.OutputFileSuffix & CultureInfo.pdf, ChB_Optymalizacja.Value)
        Next
        ' Opens the result with its associated program only if the save produced a file.
        If System.IO.File.Exists(SettingsExporter.BasePath & "\PDF\Wynikowe\" & CultureInfo.txt_Test & SettingsExporter.OutputFileSuffix & CultureInfo.pdf) Then
            System.Diagnostics.Process.Start(SettingsExporter.BasePath & "\PDF\Wynikowe\" & CultureInfo.txt_Test & SettingsExporter.OutputFileSuffix & CultureInfo.pdf)
        End If
        ProgressBar_Postep.Visible = False
        ProgressBar_Postep.Text = ""
        ProgressBar_Postep.Value = 0
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' lblIloscStron.Text is compared with 0 through implicit conversion; a count of 0 disables
    ''' both run buttons, and any other number enables them.
    ''' </summary>
    Private Sub UpdateActionButtons(d As Object, e As EventArgs) Handles lblIloscStron.TextChanged
        If lblIloscStron.Text = 0 Then
            ButtonX_Wykonaj.Enabled = False
            ButtonX_WykonajTest.Enabled = False
        Else
            ButtonX_Wykonaj.Enabled = True
            ButtonX_WykonajTest.Enabled = True
        End If
    End Sub
    Private Sub OnEmptyEvent(d As Object, e As EventArgs) Handles ProgressBar_Postep.Click
    End Sub

    Private Sub OnFormShown(d As Object, e As EventArgs) Handles Me.Shown
        ' Form.Opacity expects 0 to 1, and values above 1 are treated as fully opaque.
        Me.Opacity = 100
        ' Decorations are turned off while this form is open and turned back on in OnFormClosing.
        SettingsExporter.DecorationsEnabled = False
    End Sub
    Private Sub OnFormClosing(d As Object, e As ComponentModel.CancelEventArgs) Handles Me.Closing
        SettingsExporter.DecorationsEnabled = True
    End Sub
    Private Sub OnBlankEvent(d As Object, e As EventArgs) Handles ProgressBar_Postep.TextChanged
    End Sub
End Class
End Namespace
