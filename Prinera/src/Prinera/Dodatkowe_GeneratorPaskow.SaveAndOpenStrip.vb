' Loads and saves a user-defined colour strip definition held in the XML document
' _stripDefinition, and draws that strip onto the imposition page. Opening a file replaces the
' document, refreshes the form controls, fills the twelve upper and lower patch colours with their
' tooltips, then recalculates the strip length and redraws the previews. Saving is handed to
' ZapiszPasekCCS. RysujSekwencje reads patch size and the lower-row flag straight from the XML
' through the Node helpers, so a definition must be loaded before it draws. CellColors,
' LowerCellColors and the two spot-ink arrays are shared state that is filled here and read when
' drawing.
Imports System.IO.Compression
Imports SettingsExport
Imports App.Geometry

Namespace Prinera

Partial Public Class Dodatkowe_GeneratorPaskow
    Inherits DevComponents.DotNetBar.Office2007Form

    Private Sub SaveStripClick(d As Object, e As EventArgs) Handles btn_ZapiszPasekDefiniowany.Click
        ' With the overwrite confirmation off, choosing an existing file replaces it without
        ' asking.
        SaveFileDialogCCS.OverwritePrompt = False

        ' The save and open dialogs both start in the same definitions folder under the exported
        ' base path.
        SaveFileDialogCCS.InitialDirectory = SettingsExporter.BasePath & "\Prinera\Definicje pasków"

        If SaveFileDialogCCS.ShowDialog = DialogResult.OK Then
            Cursor.Current = Cursors.WaitCursor

            ZapiszPasekCCS(SaveFileDialogCCS.FileName)

        End If

        ' This reset also runs when the dialog is cancelled.
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub OpenStripClick(d As Object, e As EventArgs) Handles btn_OtworzPasekDefiniowany.Click
        OpenFileDialogCCS.InitialDirectory = SettingsExporter.BasePath & "\Prinera\Definicje pasków"

        If OpenFileDialogCCS.ShowDialog = DialogResult.OK Then
            Cursor.Current = Cursors.WaitCursor

            ' The file is opened read-only, and the Finally block closes it whether or not Load
            ' succeeds.
            Dim Plik_CCS As New IO.FileStream(OpenFileDialogCCS.FileName, IO.FileMode.Open, IO.FileAccess.Read)

            Try
                _stripDefinition.Load(Plik_CCS)
            Catch
                ' The cursor is restored before rethrowing because the reset at the end of the
                ' method is skipped on error. No control has been changed at this point.
                Cursor.Current = Cursors.Default
                Throw
            Finally
                Plik_CCS.Close()
            End Try

            ' The old sequence preview is closed and hidden before the controls change.
            SequencePdfDocument.Close()
            ViewerSekwencji.Visible = False
            ' This stops update handlers from firing while many controls are set one by one. It is
            ' cleared after the loop, before a single explicit recalculation and redraw.
            _suppressUpdates = True

            ' The comma is replaced so that "4,5" and "4.5" both parse as 4.5 under the invariant
            ' culture. The control shows the value multiplied by ScaleFactor, so a factor of 2
            ' would show 9.
            nud_PaskiSzerokoscKostki.Value = Single.Parse(_stripDefinition.GetElementsByTagName("nmUNSzerokoscKostki")(0).InnerText.Replace(",", "."), Globalization.CultureInfo.InvariantCulture) * SettingsExporter.ScaleFactor
            nud_PaskiWysokoscKostki.Value = Single.Parse(_stripDefinition.GetElementsByTagName("nmUNWysokoscKostki")(0).InnerText.Replace(",", "."), Globalization.CultureInfo.InvariantCulture) * SettingsExporter.ScaleFactor
            nud_PaskiIloscStref.Value = CInt(_stripDefinition.GetElementsByTagName("nmUNIloscStref")(0).InnerText)
            sb_PaskiRysujDolne.Value = _stripDefinition.GetElementsByTagName("bdRysujDolnePas")(0).InnerText

            ' There are twelve patch slots. Slot x reads the x-th child of each per-colour list
            ' element.
            For x As Integer = 0 To 11

                Dim upperText, lowerText As String
                upperText = ""
                lowerText = ""


                ' In "ds" mode the colour is CMYK built from four percentages, so C 100 and M 50
                ' become 1.0 and 0.5. A mode other than "ds" or "ss" leaves the slot's previous
                ' colour in place.
                If _stripDefinition.GetElementsByTagName("cmTrybKoloru")(0).ChildNodes(x).InnerText.ToLower = "ds" Then
                    CellColors(x) = New ceTe.DynamicPDF.CmykColor(CSng(_stripDefinition.GetElementsByTagName("ncPrzerwyC")(0).ChildNodes(x).InnerText) / 100, CSng(_stripDefinition.GetElementsByTagName("ncPrzerwyM")(0).ChildNodes(x).InnerText) / 100, CSng(_stripDefinition.GetElementsByTagName("ncPrzerwyY")(0).ChildNodes(x).InnerText) / 100, CSng(_stripDefinition.GetElementsByTagName("ncPrzerwyK")(0).ChildNodes(x).InnerText) / 100)
                End If
                If _stripDefinition.GetElementsByTagName("cmTrybKoloru")(0).ChildNodes(x).InnerText.ToLower = "ss" Then
                    ' For the name "Bez Koloru", the shared cut-mark ink and colour are used
                    ' instead of building a new ink.
                    If _stripDefinition.GetElementsByTagName("tbNazwaKoloruS")(0).ChildNodes(x).InnerText = "Bez Koloru" Then
                        _upperSpotInks(x) = ImpositionState.CutMarkInk
                        CellColors(x) = ImpositionState.CutMarkSpotColor
                    Else
                        ' Otherwise a named spot ink is built, with a CMYK base taken from the
                        ' same percentages. Its tint comes from the saturation value, so 40
                        ' becomes 0.4.
                        Dim upperBase As New ceTe.DynamicPDF.CmykColor(CSng(_stripDefinition.GetElementsByTagName("ncPrzerwyC")(0).ChildNodes(x).InnerText) / 100, CSng(_stripDefinition.GetElementsByTagName("ncPrzerwyM")(0).ChildNodes(x).InnerText) / 100, CSng(_stripDefinition.GetElementsByTagName("ncPrzerwyY")(0).ChildNodes(x).InnerText) / 100, CSng(_stripDefinition.GetElementsByTagName("ncPrzerwyK")(0).ChildNodes(x).InnerText) / 100)
                        _upperSpotInks(x) = New ceTe.DynamicPDF.SpotColorInk(_stripDefinition.GetElementsByTagName("tbNazwaKoloruS")(0).ChildNodes(x).InnerText, upperBase)
                        CellColors(x) = New ceTe.DynamicPDF.SpotColor(CSng(_stripDefinition.GetElementsByTagName("ncNasyceniePrzerwyS")(0).ChildNodes(x).InnerText) / 100, _upperSpotInks(x))
                    End If
                End If

                ' The lower row repeats the upper-row logic using the second set of tags.
                If _stripDefinition.GetElementsByTagName("cmTrybKoloru2")(0).ChildNodes(x).InnerText.ToLower = "ds" Then
                    LowerCellColors(x) = New ceTe.DynamicPDF.CmykColor(CSng(_stripDefinition.GetElementsByTagName("ncPodkladC")(0).ChildNodes(x).InnerText) / 100, CSng(_stripDefinition.GetElementsByTagName("ncPodkladM")(0).ChildNodes(x).InnerText) / 100, CSng(_stripDefinition.GetElementsByTagName("ncPodkladY")(0).ChildNodes(x).InnerText) / 100, CSng(_stripDefinition.GetElementsByTagName("ncPodkladK")(0).ChildNodes(x).InnerText) / 100)
                End If
                If _stripDefinition.GetElementsByTagName("cmTrybKoloru2")(0).ChildNodes(x).InnerText.ToLower = "ss" Then
                    If _stripDefinition.GetElementsByTagName("tbNazwaKoloruS2")(0).ChildNodes(x).InnerText = "Bez Koloru" Then
                        _lowerSpotInks(x) = ImpositionState.CutMarkInk
                        LowerCellColors(x) = ImpositionState.CutMarkSpotColor
                    Else
                        Dim lowerBase As New ceTe.DynamicPDF.CmykColor(CSng(_stripDefinition.GetElementsByTagName("ncPodkladC")(0).ChildNodes(x).InnerText) / 100, CSng(_stripDefinition.GetElementsByTagName("ncPodkladM")(0).ChildNodes(x).InnerText) / 100, CSng(_stripDefinition.GetElementsByTagName("ncPodkladY")(0).ChildNodes(x).InnerText) / 100, CSng(_stripDefinition.GetElementsByTagName("ncPodkladK")(0).ChildNodes(x).InnerText) / 100)
                        _lowerSpotInks(x) = New ceTe.DynamicPDF.SpotColorInk(_stripDefinition.GetElementsByTagName("tbNazwaKoloruS2")(0).ChildNodes(x).InnerText, lowerBase)
                        LowerCellColors(x) = New ceTe.DynamicPDF.SpotColor(CSng(_stripDefinition.GetElementsByTagName("ncNasyceniePodkladS")(0).ChildNodes(x).InnerText) / 100, _lowerSpotInks(x))
                    End If
                End If

                ' Each tooltip line is chosen by the colour's ToString text. A tint of 0.4 shows
                ' as "Name Nas. 40%", and CMYK 1/0.5/0/0 shows as "C:100 M:50 Y:0 K:0". If neither
                ' text matches, the line stays empty.
                If CellColors(x).ToString.ToLower = "ss" Then
                    Dim upperSpot As ceTe.DynamicPDF.SpotColor = CellColors(x)
                    upperText = _upperSpotInks(x).Name & " Nas. " & upperSpot.Tint * 100 & "%"
                End If
                If CellColors(x).ToString.ToLower = "ds" Then
                    Dim upperCmyk As ceTe.DynamicPDF.CmykColor = CellColors(x)
                    upperText = "C:" & upperCmyk.C * 100 & " M:" & upperCmyk.M * 100 & " Y:" & upperCmyk.Y * 100 & " K:" & upperCmyk.K * 100
                End If

                If LowerCellColors(x).ToString.ToLower = "ss" Then
                    Dim lowerSpot As ceTe.DynamicPDF.SpotColor = LowerCellColors(x)
                    lowerText = _lowerSpotInks(x).Name & " Nas. " & lowerSpot.Tint * 100 & "%"
                End If
                If LowerCellColors(x).ToString.ToLower = "ds" Then
                    Dim lowerCmyk As ceTe.DynamicPDF.CmykColor = LowerCellColors(x)
                    lowerText = "C:" & lowerCmyk.C * 100 & " M:" & lowerCmyk.M * 100 & " Y:" & lowerCmyk.Y * 100 & " K:" & lowerCmyk.K * 100
                End If


                ' Slot x maps to OptionCheckBox x+1. The tooltip puts the upper-row line above the
                ' lower-row line.
                If x = 0 Then ToolTip.SetToolTip(OptionCheckBox1, upperText & vbNewLine & lowerText)
                If x = 1 Then ToolTip.SetToolTip(OptionCheckBox2, upperText & vbNewLine & lowerText)
                If x = 2 Then ToolTip.SetToolTip(OptionCheckBox3, upperText & vbNewLine & lowerText)
                If x = 3 Then ToolTip.SetToolTip(OptionCheckBox4, upperText & vbNewLine & lowerText)
                If x = 4 Then ToolTip.SetToolTip(OptionCheckBox5, upperText & vbNewLine & lowerText)
                If x = 5 Then ToolTip.SetToolTip(OptionCheckBox6, upperText & vbNewLine & lowerText)
                If x = 6 Then ToolTip.SetToolTip(OptionCheckBox7, upperText & vbNewLine & lowerText)
                If x = 7 Then ToolTip.SetToolTip(OptionCheckBox8, upperText & vbNewLine & lowerText)
                If x = 8 Then ToolTip.SetToolTip(OptionCheckBox9, upperText & vbNewLine & lowerText)
                If x = 9 Then ToolTip.SetToolTip(OptionCheckBox10, upperText & vbNewLine & lowerText)
                If x = 10 Then ToolTip.SetToolTip(OptionCheckBox11, upperText & vbNewLine & lowerText)
                If x = 11 Then ToolTip.SetToolTip(OptionCheckBox12, upperText & vbNewLine & lowerText)

            Next

            _suppressUpdates = False

            ' The length is recomputed and both previews are drawn once, after suppression has
            ' been lifted.
            ObliczDlugoscPaska_definiowanego()

            RysujPodgladKostekDefiniowanych()
            RysujPodgladPaskaDefiniowanego()

            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' The handler body is empty, so clicking that button does nothing.
    ''' </summary>
    Private Sub OnNoOpEvent(d As Object, e As EventArgs) Handles ZapiszPlikCSS.Click

    End Sub

    ''' <summary>
    ''' Patches are laid left to right from the origin, one patch width per entry of
    ''' ColorBarPatchIndices; z runs from 1, so entries 0 through Length-2 are visited. An index
    ''' outside 0..11 draws nothing but still advances X, which leaves a gap. With width 5 and a
    ''' start at 10, patches fall at 10, 15 and 20.
    ''' </summary>
    Sub RysujSekwencje(Poczatek_X As Single, Poczatek_Y As Single, obrot180 As Boolean)
        Dim lastIndex As Integer
        Dim x As Integer

        If obrot180 = False Then
            For z = 1 To ImpositionState.ColorBarPatchIndices.Length - 1
                x = ImpositionState.ColorBarPatchIndices(z - 1)
                If x >= 0 And x <= 11 Then
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(Poczatek_X, Poczatek_Y, NodeSng("nmUNSzerokoscKostki"), NodeSng("nmUNWysokoscKostki"), 0, CellColors(x)))
                    ' When the lower row is enabled, it sits one patch height below the upper row
                    ' at the same X.
                    If NodeBol("bdRysujDolnePas") Then ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(Poczatek_X, Poczatek_Y + NodeSng("nmUNWysokoscKostki"), NodeSng("nmUNSzerokoscKostki"), NodeSng("nmUNWysokoscKostki"), 0, LowerCellColors(x)))
                End If
                Poczatek_X += NodeSng("nmUNSzerokoscKostki")
            Next
        End If

        ' In the rotated case the entries are walked in reverse and the rows are swapped. The
        ' lower colour goes on top at Y with the upper colour beneath it, which mirrors the
        ' unrotated layout turned by 180°. Without a lower row, only the upper colour is drawn at
        ' Y.
        If obrot180 = True Then
            lastIndex = ImpositionState.ColorBarPatchIndices.Length - 1
            For z = lastIndex To 1 Step -1
                x = ImpositionState.ColorBarPatchIndices(z - 1)
                If x >= 0 And x <= 11 Then
                    If NodeBol("bdRysujDolnePas") = False Then
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(Poczatek_X, Poczatek_Y, NodeSng("nmUNSzerokoscKostki"), NodeSng("nmUNWysokoscKostki"), 0, CellColors(x)))
                    End If
                    If NodeBol("bdRysujDolnePas") = True Then
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(Poczatek_X, Poczatek_Y, NodeSng("nmUNSzerokoscKostki"), NodeSng("nmUNWysokoscKostki"), 0, LowerCellColors(x)))
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(Poczatek_X, Poczatek_Y + NodeSng("nmUNWysokoscKostki"), NodeSng("nmUNSzerokoscKostki"), NodeSng("nmUNWysokoscKostki"), 0, CellColors(x)))
                    End If
                End If
                Poczatek_X += NodeSng("nmUNSzerokoscKostki")
            Next
        End If
    End Sub

    ''' <summary>
    ''' The helper takes the first element with the given tag, replaces commas with dots and parses
    ''' with the invariant culture. Unlike the form values, the result is not multiplied by
    ''' ScaleFactor. A missing tag or non-numeric text makes the call fail.
    ''' </summary>
    Function NodeSng(NodeName As String) As Single
        Return Single.Parse(_stripDefinition.GetElementsByTagName(NodeName)(0).InnerText.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' The text is converted to Integer implicitly. Text that is not numeric throws
    ''' InvalidCastException.
    ''' </summary>
    Function NodeInt(NodeName As String) As Integer
        Return _stripDefinition.GetElementsByTagName(NodeName)(0).InnerText
    End Function

    Function NodeStr(NodeName As String) As String
        Return _stripDefinition.GetElementsByTagName(NodeName)(0).InnerText
    End Function

    ''' <summary>
    ''' The text is converted to Boolean implicitly. "True", "False" and numeric text convert, and
    ''' any other text throws InvalidCastException.
    ''' </summary>
    Function NodeBol(NodeName As String) As Boolean
        Return _stripDefinition.GetElementsByTagName(NodeName)(0).InnerText
    End Function


End Class

End Namespace
