' Restores saved settings for the eyelet form from a text file into its controls and private
' fields, drives the embedded PDF viewer's zoom and cursor toolbar, and loads a source PDF dropped
' onto the form. The settings reader expects a header line whose first token gives the count of
' following lines, then reads those lines in a fixed order, with one section per line. Loading a
' dropped file turns _isPreviewEnabled off while controls are reset, then turns it back on and
' calls Narysuj_podglad to redraw the preview. The Shown and Closing handlers set
' SettingsExport.SettingsExporter.DecorationsEnabled in a matched pair, off while the form is
' open.
Imports System.IO
Imports System.IO.Compression

Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.PageElements.Barcoding
Imports ceTe.DynamicPDF.Merger
Imports ceTe.DynamicPDF.PageCoordinateSystems

Namespace Prinera

Partial Public Class Dodatkowe_Oczkowator2
    Inherits DevComponents.DotNetBar.Office2007Form

#Region " ZMIENNE lokalne dla aktualnego wykonawcy "

    'Wewwnêtrzne ustawienia aktualnego wykonawcy

#End Region

    ''' <summary>
    ''' Each section is picked by its line index, and its values by token position, so the writer of
    ''' the file must keep exactly this order. A missing line or token throws out of this method
    ''' once the Finally block has closed the reader. Only the tenth line has a fallback.
    ''' </summary>
    Sub OdczytajBiezaceUstawienia_Oczkowator(ByVal plik As String)
        Dim RDplik As New StreamReader(plik)
        Try

        Dim bufor As String
        bufor = RDplik.ReadLine()
        Dim bufor_parametr() As String
        ' The array is sized from the header count, so lines are stored at indexes 1 to N and
        ' index 0 stays unused. For example, a header of "10" gives linia(0..10) and reads ten
        ' lines. If the file ends early, ReadLine returns Nothing for the remaining entries.
        bufor_parametr = bufor.Split(" ")
        Dim linia(bufor_parametr(0)) As String
        For i As Integer = 1 To bufor_parametr(0)
            'zapisanie poszczególnych lini tekstu
            linia(i) = RDplik.ReadLine()
        Next
        '------------------------------------------------------------
        'Enter //1
        Dim tablica() As String = linia(1).Split()

        nud_SpadPlik.Value = tablica(0)
        nud_SpadDodany.Value = tablica(1)
        sb_WypelnienieWycinkiem.Value = tablica(2)
        NUD_SWL.Value = tablica(3)
        NUD_OWL.Value = tablica(4)

        '-----------------------------------------------------------
        'OczkaAkapit'
        Dim tablica1() As String = linia(2).Split()

        nud_Top.Value = tablica1(0)
        nud_Bottom.Value = tablica1(1)
        nud_Left.Value = tablica1(2)
        nud_Right.Value = tablica1(3)
        rb_OczkaNaRamceFront.Checked = tablica1(4)
        rb_OczkaNaRamceBack.Checked = tablica1(5)
        rb_OczkaUser.Checked = tablica1(6)
        nud_Odsuniecie.Value = tablica1(7)
        'patchmarki' max 8
        Dim tablica2() As String = linia(3).Split()
        nud_SrednicaMarkera.Value = tablica2(0)
        ' This value is parsed explicitly, with a comma replaced by a dot and the invariant
        ' culture, so both "0,5" and "0.5" become 0.5 whatever the system locale is.
        nud_GruboscMarkera.Value = Decimal.Parse(tablica2(1).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
        sb_KolorOczka.Value = tablica2(3)
        sb_RamkaNetto.Value = tablica2(4)
        sb_RamkaBrutto.Value = tablica2(5)
        sb_Podwojne.Value = tablica2(6)
        nud_OdstepSrodkow.Value = tablica2(7)
        'Przypis
        Dim tablica3() As String = linia(4).Split()
        sb_OpisWlasny.Value = tablica3(0)
        nud_StopienPisma.Value = tablica3(1)
        sb_Bold.Value = tablica3(2)
        Dim tablica4 As String
        ' The fifth line is taken whole rather than split, so the description text may contain
        ' spaces.
        tablica4 = linia(5)
        tb_Opis.Text = tablica4

        Dim tablica5() As String = linia(6).Split()
        'ZakladkaAkapit'
        sb_ZzPrawej.Value = tablica5(0)
        nud_ZakladkaLP.Value = tablica5(1)
        sb_ZDolu.Value = tablica5(2)
        nud_ZakladkaGD.Value = tablica5(3)
        '------------------------------------------------------------------
        'PodAkapitK'
        Dim tablica6() As String = linia(7).Split()

        ' The seventh, eighth and ninth lines each hold seven tokens: six values, then a colour
        ' name at index 5 and a final value at index 6.
        _isSpotColor = tablica6(0)
        _colorCyan = tablica6(1)
        _colorBlack = tablica6(2)
        _colorMagenta = tablica6(3)
        _colorYellow = tablica6(4)
        ' Before the name is stored, one looked-up string in it is replaced by another. The same
        ' replacement is applied to the name tokens of the next two lines.
        _colorName = tablica6(5).Replace(StringTable.StringTable.LookupString(45912), StringTable.StringTable.LookupString(40474))
        _spotTint = tablica6(6)

        '------------------------------------------------------------------
        'PodAkapitM'
        Dim tablica7() As String = linia(8).Split()

        _eyeIsSpot = tablica7(0)
        _eyeCyan = tablica7(1)
        _eyeBlack = tablica7(2)
        _eyeMagenta = tablica7(3)
        _eyeYellow = tablica7(4)
        _eyeColorName = tablica7(5).Replace(StringTable.StringTable.LookupString(45912), StringTable.StringTable.LookupString(40474))
        _eyeSpotTint = tablica7(6)

        '------------------------------------------------------------------
        'PrzeplywL'
        Dim tablica8() As String = linia(9).Split()

        _contourShade = tablica8(0)
        _contourRed = tablica8(1)
        _contourAlpha = tablica8(2)
        _contourGreen = tablica8(3)
        _contourBlue = tablica8(4)
        _contourColorName = tablica8(5).Replace(StringTable.StringTable.LookupString(45912), StringTable.StringTable.LookupString(40474))
        _contourByte = tablica8(6)

        ' The tenth line is optional. With a header of "9", the array ends at index 9, the lookup
        ' throws, and eyelet drawing defaults to on. Setting this switch can raise ValueChanged,
        ' which enables the panels and redraws the preview.
        Try
            Dim _tablica9 As String
            _tablica9 = linia(10)
            sb_RysujOczka.Value = _tablica9
        Catch ex As Exception
            sb_RysujOczka.Value = True
        End Try

        Finally
            RDplik.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the enabled state onto the companion panel, so when the drop handler switches
    ''' tlp_KorektaPI on or off, both panels follow.
    ''' </summary>
    Private Sub SyncPiCorrectionState(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlp_KorektaPI.EnabledChanged
        tlp_KorektaPI2.Enabled = tlp_KorektaPI.Enabled
    End Sub
    Private Sub SyncPzCorrectionState(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlp_KorektaPZ.EnabledChanged
        tlp_KorektaPZ2.Enabled = tlp_KorektaPZ.Enabled
    End Sub

    ''' <summary>
    ''' The eyelet layout panels are usable only while drawing is on. The preview is redrawn right
    ''' away so it shows the new choice.
    ''' </summary>
    Private Sub ToggleDrawingPanels(ByVal sender As Object, ByVal e As System.EventArgs) Handles sb_RysujOczka.ValueChanged
        tlp.Enabled = sb_RysujOczka.Value
        tlp_PolozenieOczek.Enabled = sb_RysujOczka.Value
        Narysuj_podglad()
    End Sub


#Region " Zdarzenia od VIEWERA "

    Private Sub RefreshOnFileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        Me.Refresh()
    End Sub
    Private Sub RefreshOnDialogDisposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenFileDialog1.Disposed
        Me.Refresh()
    End Sub
    Private Sub RefreshOnPanel5Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExpandablePanel5.Click
        Me.Refresh()
    End Sub


    ''' <summary>
    ''' Each zoom handler first unchecks the magnifier and text-select buttons and resets the
    ''' cursor, so the toolbar never shows a mode the viewer is no longer in.
    ''' </summary>
    Private Sub SetZoomFitPage(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ViewerFit.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False

        Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.DefaultMode
        Viewer.ZoomMode = ceTe.DynamicPDF.Viewer.Zoom.FitPage
    End Sub
    Private Sub SetZoomFitWidth(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ViewerSzerokosc.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False

        Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.DefaultMode
        Viewer.ZoomMode = ceTe.DynamicPDF.Viewer.Zoom.FitWidth
    End Sub
    Private Sub SetZoomFitHeight(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ViewerWysokosc.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False

        Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.DefaultMode
        Viewer.ZoomMode = ceTe.DynamicPDF.Viewer.Zoom.FitHeight
    End Sub
    Private Sub SetZoomActualSize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Zoom100.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False

        Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.DefaultMode
        ' 1.0! is a Single literal, meaning 100 percent.
        Viewer.ZoomPercent = 1.0!
    End Sub
    Private Sub ZoomIn(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ZoomPlus30.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False

        Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.DefaultMode
        ' Multiplies the current zoom by 1.3, so 1.0 becomes 1.3. If the viewer rejects the new
        ' value, the exception is swallowed and the zoom stays as it was.
        Try
            Viewer.ZoomPercent = Viewer.ZoomPercent * 1.3
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ZoomOut(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ZoomMinus30.Click
        btn_Lupka.Checked = False
        btn_WorkMode.Checked = False

        Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.DefaultMode
        Try
            ' 0.7 is not the inverse of 1.3: zooming in and then out from 1.0 lands on 0.91, not
            ' back on 1.0.
            Viewer.ZoomPercent = Viewer.ZoomPercent * 0.7
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ToggleTextSelectMode(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_WorkMode.Click
        ' Checked already reflects the state after the click. Text-select and the magnifier are
        ' kept mutually exclusive.
        If btn_WorkMode.Checked = True Then
            btn_Lupka.Checked = False
            Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.TextSelect
        Else
            Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.DefaultMode
        End If
    End Sub
    Private Sub SetMagnifierCursor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Lupka.Click
        If btn_Lupka.Checked = True Then
            btn_WorkMode.Checked = False
            Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.ZoomIn
        Else
            Viewer.CursorMode = ceTe.DynamicPDF.Viewer.CursorMode.DefaultMode
        End If
    End Sub
    Private Sub SyncScrollbarsVisibility(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_PaskiPrzewijania.Click
        Viewer.ShowHorizontalScrollbar = btn_PaskiPrzewijania.Checked
        Viewer.ShowVerticalScrollbar = btn_PaskiPrzewijania.Checked
    End Sub

#End Region


#Region " Zdarzenia od Dodatkowe_Oczkowator2 (mój formatek) "

    Private Sub MarkFormLoaded(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' WinForms clamps Opacity values above 1 to fully opaque, so this shows the form at full
        ' opacity.
        Me.Opacity = 100.0

        SettingsExport.SettingsExporter.DecorationsEnabled = False
    End Sub
    Private Sub MarkFormClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        SettingsExport.SettingsExporter.DecorationsEnabled = True
    End Sub

    ''' <summary>
    ''' Only the first dropped path is checked, with its extension compared case-insensitively.
    ''' Drags that carry no file list leave Effect unchanged.
    ''' </summary>
    Private Sub HandlePdfDragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        ' Handle FileDrop from Windows
        Dim files As String() = CType(e.Data.GetData(DataFormats.FileDrop, True), String())

        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            Dim Waiting As Boolean = False
            If IO.Path.GetExtension(files(0)).ToLower = ".pdf" Then
                Waiting = True
            End If

            If Waiting = True Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

#End Region

#Region " Inne "

    ''' <summary>
    ''' Only the first dropped file is used. A file that is not a PDF goes through
    ''' ConvertSourceToPdf, and an empty result aborts with the cursor restored.
    ''' </summary>
    Private Sub HandlePdfDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

        Dim Plik_Temp() As String = CType(e.Data.GetData(DataFormats.FileDrop, True), String())

        ' The PI and PZ values are saved here because the block below zeroes them. They are
        ' restored only after _isPreviewEnabled is True and the other controls are set up.
        Dim Pozycja_Elementu_PI As Integer = nud_CiecPI.Value
        Dim Pozycja_Elementu_PZ As Integer = nud_CiecPZ.Value

        'Polykamy tylko pliki i sprawdzamy co zosttalo przez nas wyciagniete sprawdzejac nazwe tego co przesuwamy
        If Plik_Temp(0) <> "" Then
            Me.Cursor = Cursors.WaitCursor

            _footerText = Plik_Temp(0)
            If IO.Path.GetExtension(_footerText).ToLower <> ".pdf" Then
                _footerText = App.Geometry.ImpositionState.ConvertSourceToPdf(OpenFileDialog1.FileName, 1)
            End If

            If _footerText = "" Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' The page spinner is reset to 1 while the preview flag is off.
            _isPreviewEnabled = False
            nud_Filepage.Value = 1

            ' A non-empty result from ConvertSourceToPdf counts as a successful load. Otherwise
            ' the preview stays disabled and no controls are reset.
            If App.Geometry.ImpositionState.ConvertSourceToPdf(_footerText, 1) <> "" Then

                nud_CiecPI.Value = 0
                nud_CiecPZ.Value = 0

                ' The conditions cross over: the PI value gates the PZ correction panel, and the
                ' PZ value gates the PI panel. Right after zeroing both values, both panels, and
                ' through the sync handlers their companions, end up disabled.
                If nud_CiecPI.Value > 0 Then
                    tlp_KorektaPZ.Enabled = True
                Else
                    tlp_KorektaPZ.Enabled = False
                End If
                If nud_CiecPZ.Value > 0 Then
                    tlp_KorektaPI.Enabled = True
                Else
                    tlp_KorektaPI.Enabled = False
                End If

                nud_NrKorektyPI.Value = 1
                nud_NrKorektyPZ.Value = 1

                ' The minimums are set before the values are zeroed, and the maximums come from
                ' the current page's crop box, so corner offsets cannot exceed the page size.
                nud_KLewa.Minimum = 0
                nud_KGora.Minimum = 0
                nud_KLewa.Maximum = SettingsExport.SettingsExporter.CurrentPage.CropBox.Width
                nud_KGora.Maximum = SettingsExport.SettingsExporter.CurrentPage.CropBox.Height
                nud_KLewa.Value = 0
                nud_KGora.Value = 0

                ' The button caption shows the path shortened by Abbreviate to 28.
                ButtonX_Otworz.Text = SettingsExport.SettingsExporter.Abbreviate(_footerText, 28)
                ' The page selector is bounded by the page count of the loaded source.
                nud_Filepage.Maximum = App.Geometry.ImpositionState.SourcePageCount

                _isPreviewEnabled = True
                nud_CiecPI.Value = Pozycja_Elementu_PI
                nud_CiecPZ.Value = Pozycja_Elementu_PZ
                Narysuj_podglad()
                ' The execute button is enabled only after a file has loaded successfully.
                ButtonX_Wykonaj.Enabled = True
            Else
                _isPreviewEnabled = False
            End If
        Else
            _isPreviewEnabled = False
        End If
        ' Every path that reaches here resets the cursor, and the early exit above resets it
        ' itself.
        Me.Cursor = Cursors.Default
        Me.Refresh()
    End Sub

#End Region

End Class

End Namespace
