' Event handlers for a form that lets the user pick one of several text elements and edit its font
' size, line spacing, vertical offset, alignment and fill colour, plus a separate border colour.
' Each element's settings live in parallel arrays indexed by the element number, which is parsed
' from the clicked menu item's name. Colour edits load a slot's four percentages, spot flag,
' colour name and tint into ImpositionState, show Form_Kolor modally, and copy the values back
' only on OK. Nearly every handler finishes by redrawing the preview through
' Narysuj_podglad(False, _previewPage).
Imports DevComponents.DotNetBar
Imports ceTe.DynamicPDF.Text
Imports ceTe.DynamicPDF
Imports App.Geometry

#Disable Warning IDE1006 ' Naming Styles
Namespace Prinera
Partial Public Class Dodatkowe_KreatorK
    Inherits DevComponents.DotNetBar.Office2007Form
#Enable Warning IDE1006 ' Naming Styles


#Region "Przypisywanie właściwości do obiektów"
    ''' <summary>
    ''' Index of the text element being edited. SelectTextElement sets it, and the numeric handlers
    ''' use it to choose which array slot they write. It is 0 until an element item is clicked.
    ''' </summary>
    Private al_Wybrany_element As Int32
    ''' <summary>
    ''' Spot-colour flags for 18 slots (0 to 17). Slot 17 belongs to the border colour; the fill
    ''' handler uses _fillColorIndex to pick its slot.
    ''' </summary>
    Private ReadOnly ab_Kolorowe_Tlo(17) As Boolean
#End Region

    ''' <summary>
    ''' Sends the fill colour of slot _fillColorIndex through ImpositionState and the dialog. On
    ''' cancel the arrays are left as they were, but the preview is still redrawn.
    ''' </summary>
    Private Sub EditFillColorClick(ByVal d As Object, ByVal e As System.EventArgs) Handles btn_KolorWypelnienia.Click
#Region "Kolor wypełnienia pola tekstowego"
        ImpositionState.CyanPercent = FirstColorComponent(_fillColorIndex)
        ImpositionState.MagentaPercent = GreenValues(_fillColorIndex)
        ImpositionState.YellowPercent = BlueValues(_fillColorIndex)
        ImpositionState.BlackPercent = AlphaValues(_fillColorIndex)

        ImpositionState.IsSpotColor = ab_Kolorowe_Tlo(_fillColorIndex)

        ImpositionState.SpotColorName = ColorNames(_fillColorIndex)
        ImpositionState.SpotTint = ShadeLevels(_fillColorIndex)

        ' The dialog reads and writes ImpositionState, so it must be loaded before ShowDialog and
        ' read back only afterwards.
        Form_Kolor.ShowDialog()
        If (Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK) Then
            FirstColorComponent(_fillColorIndex) = ImpositionState.CyanPercent
            GreenValues(_fillColorIndex) = ImpositionState.MagentaPercent
            BlueValues(_fillColorIndex) = ImpositionState.YellowPercent
            AlphaValues(_fillColorIndex) = ImpositionState.BlackPercent

            ab_Kolorowe_Tlo(_fillColorIndex) = ImpositionState.IsSpotColor

            ColorNames(_fillColorIndex) = ImpositionState.SpotColorName
            ShadeLevels(_fillColorIndex) = ImpositionState.SpotTint

            ' For a process colour the caption is the "be"+index sub-item text plus the four
            ' values, e.g. "... (white) [0%]-[100%]-[100%]-[0%]". For a spot colour it shows the
            ' colour name and tint. A sub-item with that key must exist.
            If ab_Kolorowe_Tlo(_fillColorIndex) = False Then
                btn_KolorWypelnienia.Text = btn_KolorWypelnienia.SubItems("be" & CStr(_fillColorIndex)).Text & " (white) [" & CStr(FirstColorComponent(_fillColorIndex)) & "%]-[" & CStr(GreenValues(_fillColorIndex)) & "%]-[" & CStr(BlueValues(_fillColorIndex)) & "%]-[" & CStr(AlphaValues(_fillColorIndex)) & "%]"
            End If
            If ab_Kolorowe_Tlo(_fillColorIndex) = True Then
                btn_KolorWypelnienia.Text = btn_KolorWypelnienia.SubItems("be" & CStr(_fillColorIndex)).Text & " - " & ColorNames(_fillColorIndex) & "-{" & My.Resources.ResourceStrings.txtOdcien & "=" & CStr(ShadeLevels(_fillColorIndex)) & "}"
            End If
        End If ''if dialogresutl = OK
        ''============Rysowanie============
        Narysuj_podglad(False, Me._previewPage)
#End Region
    End Sub

    Private Sub OnSideValueChanged(ByVal d As Object, ByVal e As System.EventArgs) Handles nud_Boczek.ValueChanged
        ' The control stays disabled while the preview redraws. If Narysuj_podglad throws, it is
        ' not re-enabled.
        nud_Boczek.Enabled = False
        Narysuj_podglad(False, Me._previewPage)
        nud_Boczek.Enabled = True
    End Sub

    Private Sub OnHeadValueChanged(ByVal d As Object, ByVal e As System.EventArgs) Handles nud_Glowka.ValueChanged
        nud_Glowka.Enabled = False
        Narysuj_podglad(False, Me._previewPage)
        nud_Glowka.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens the drop-down of text elements so one can be chosen.
    ''' </summary>
    Private Sub ShowTextElementSubItems(ByVal d As Object, ByVal e As System.EventArgs) Handles btn_ElementTekstowy.Click
        btn_ElementTekstowy.ShowSubItems = True
    End Sub

    Private Sub SelectTextElement(ByVal d As Object, ByVal e As System.EventArgs) Handles EditItem2.Click, EditItem1.Click, EditItem4.Click, EditItem7.Click, EditItem8.Click, EditItem6.Click, EditItem10.Click, EditItem9.Click, EditItem3.Click, EditItem5.Click, EditItem13.Click, PresetItem11.Click, PresetItem14.Click, PresetItem12.Click, PresetItem15.Click
        ' Element number comes from the sender's Name with "be" removed, so "be5" gives 5. Val
        ' reads only leading digits, which means a name with none gives 0.
        al_Wybrany_element = CInt(Val(d.Name.ToString.Replace("be", "")))

        ' The index is set first, so assigning the numeric controls below fires their ValueChanged
        ' handlers. Those handlers write the same values back into this element's slots and
        ' redraw. If a value is unchanged, no event fires.
        cb_NameFont.Text = _openTypeFonts(al_Wybrany_element).Name
        btn_ElementTekstowy.Text = ColorItems(al_Wybrany_element).Text
        nud_StopienPisma.Value = _fontSizes(al_Wybrany_element)
        nud_LP.Value = _lineSpacings(al_Wybrany_element)
        nud_GD.Value = CellVerticalOffsets(al_Wybrany_element)

        ' Alignment is restored by clicking the buttons so that their own handlers run. For
        ' vertical alignment, TextAlign Left, Center and Right stand for top, centre and bottom.
        If (HorizontalAlignments(al_Wybrany_element) = TextAlign.Left) Then btn_Left.PerformClick()
        If (HorizontalAlignments(al_Wybrany_element) = TextAlign.Center) Then btn_CenterH.PerformClick()
        If (HorizontalAlignments(al_Wybrany_element) = TextAlign.Right) Then btn_Right.PerformClick()

        If (VerticalAlignments(al_Wybrany_element) = TextAlign.Left) Then btn_Top.PerformClick()
        If (VerticalAlignments(al_Wybrany_element) = TextAlign.Center) Then btn_CenterV.PerformClick()
        If (VerticalAlignments(al_Wybrany_element) = TextAlign.Right) Then btn_Bottom.PerformClick()
    End Sub

    ''' <summary>
    ''' Same round trip as the fill colour, but fixed to slot 17. The caption shows only the colour
    ''' values or the spot name, without a sub-item prefix.
    ''' </summary>
    Private Sub EditBorderColorClick(ByVal d As Object, ByVal e As System.EventArgs) Handles btn_KolorRamki.Click
#Region "Kolor ramki"
        ImpositionState.CyanPercent = FirstColorComponent(17)
        ImpositionState.MagentaPercent = GreenValues(17)
        ImpositionState.YellowPercent = BlueValues(17)
        ImpositionState.BlackPercent = AlphaValues(17)

        ImpositionState.IsSpotColor = ab_Kolorowe_Tlo(17)

        ImpositionState.SpotColorName = ColorNames(17)
        ImpositionState.SpotTint = ShadeLevels(17)

        Form_Kolor.ShowDialog()
        If (Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK) Then
            FirstColorComponent(17) = ImpositionState.CyanPercent
            GreenValues(17) = ImpositionState.MagentaPercent
            BlueValues(17) = ImpositionState.YellowPercent
            AlphaValues(17) = ImpositionState.BlackPercent

            ab_Kolorowe_Tlo(17) = ImpositionState.IsSpotColor

            ColorNames(17) = ImpositionState.SpotColorName
            ShadeLevels(17) = ImpositionState.SpotTint

            If ab_Kolorowe_Tlo(17) = False Then
                btn_KolorRamki.Text = "[" & CStr(FirstColorComponent(17)) & "%]-[" & CStr(GreenValues(17)) & "%]-[" & CStr(BlueValues(17)) & "%]-[" & CStr(AlphaValues(17)) & "%]"
            End If
            If ab_Kolorowe_Tlo(17) = True Then btn_KolorRamki.Text = ColorNames(17) & "-{" & My.Resources.ResourceStrings.txtOdcien & "=" & CStr(ShadeLevels(17)) & "}"

        End If ''if dialogresutl = OK
        ''============Rysowanie============
        Narysuj_podglad(False, Me._previewPage)
#End Region
    End Sub

    ''' <summary>
    ''' File slot number comes from the sender's Name with "pw" removed. The caption pairs the
    ''' slot's sub-item text with the file name, e.g. "C:\a\b.pdf" shows as "b.pdf", or with the
    ''' txtBrak_wyboru resource string when no path is set.
    ''' </summary>
    Private Sub UpdateSelectedFileLabel(ByVal d As Object, ByVal e As System.EventArgs) Handles PasswordItem1.Click, PasswordItem2.Click, PasswordItem3.Click
        _selectedFileIndex = CInt(Val(d.Name.ToString.Replace("pw", "")))

        ' In VB string comparison Nothing equals "", so a slot that was never assigned also takes
        ' this branch.
        If (_selectedFilePaths(_selectedFileIndex) = "") Then
            ButtonX_Otworz.Text = ButtonX_Otworz.SubItems("pw" & _selectedFileIndex).Text & " - " & My.Resources.ResourceStrings.txtBrak_wyboru
        End If
        If (_selectedFilePaths(_selectedFileIndex) <> "") Then
            ButtonX_Otworz.Text = ButtonX_Otworz.SubItems("pw" & _selectedFileIndex).Text & " - " & System.IO.Path.GetFileName(_selectedFilePaths(_selectedFileIndex))
        End If
    End Sub

    Private Sub OnFontSizeChanged(ByVal d As Object, ByVal e As System.EventArgs) Handles nud_StopienPisma.ValueChanged
        nud_StopienPisma.Enabled = False
        ' Stores the Decimal value in the selected element's slot before redrawing, so the preview
        ' reflects the new size.
        _fontSizes(al_Wybrany_element) = nud_StopienPisma.Value
        Narysuj_podglad(False, Me._previewPage)
        nud_StopienPisma.Enabled = True
    End Sub

    Private Sub OnLineSpacingChanged(ByVal d As Object, ByVal e As System.EventArgs) Handles nud_LP.ValueChanged
        nud_LP.Enabled = False
        _lineSpacings(al_Wybrany_element) = nud_LP.Value
        Narysuj_podglad(False, Me._previewPage)
        nud_LP.Enabled = True
    End Sub

    Private Sub OnParagraphGapChanged(ByVal d As Object, ByVal e As System.EventArgs) Handles nud_GD.ValueChanged
        nud_GD.Enabled = False
        ' The nud_GD value goes into CellVerticalOffsets for the selected element, which is the
        ' same array SelectTextElement reads back.
        CellVerticalOffsets(al_Wybrany_element) = nud_GD.Value
        Narysuj_podglad(False, Me._previewPage)
        nud_GD.Enabled = True
    End Sub

End Class
End Namespace
