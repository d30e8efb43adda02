' Handles the option controls of this form. Most handlers end by calling Narysuj_podglad, and
' several also enable or disable a dependent panel or button. The two colour buttons exchange
' values with Form_Kolor through the shared ImpositionState properties: they load those properties
' before the dialog and read them back after it. The cut-count spinners rebuild
' _verticalCutPositions, _horizontalCutPositions and _labelGrid. The correction spinners nud_KLewa
' and nud_KGora then edit one slot of those arrays, with _isPreviewEnabled held False while their
' ranges are rewritten. DrawEye adds one eye, and optionally a centre cross, to a DynamicPDF page.
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Class Dodatkowe_Oczkowator2
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' The seven eye-colour fields are copied into ImpositionState before Form_Kolor opens, so the
    ''' dialog starts from the current eye colour. They are copied back afterwards, so
    ''' ImpositionState is the only channel between this form and the dialog.
    ''' </summary>
    Private Sub OnEyeColorButtonClick(ByVal d As Object, ByVal e As EventArgs) Handles btn_KolorOczko.Click
        ImpositionState.CyanPercent = _eyeCyan
        ImpositionState.MagentaPercent = _eyeMagenta
        ImpositionState.YellowPercent = _eyeYellow
        ImpositionState.BlackPercent = _eyeBlack
        ImpositionState.IsSpotColor = _eyeIsSpot
        ImpositionState.SpotColorName = _eyeColorName
        ImpositionState.SpotTint = _eyeSpotTint

        ' The ShowDialog result is not checked, so the eye fields take whatever ImpositionState
        ' holds when the dialog closes.
        Form_Kolor.ShowDialog()

        _eyeCyan = ImpositionState.CyanPercent
        _eyeMagenta = ImpositionState.MagentaPercent
        _eyeYellow = ImpositionState.YellowPercent
        _eyeBlack = ImpositionState.BlackPercent
        _eyeIsSpot = ImpositionState.IsSpotColor
        _eyeColorName = ImpositionState.SpotColorName
        _eyeSpotTint = ImpositionState.SpotTint

        ' The two Ifs test opposite conditions, so exactly one caption is written. With _eyeCyan
        ' 0, _eyeMagenta 100, _eyeYellow 0 and _eyeBlack 0, the process caption ends in ": C0 M100
        ' Y0 K0". A spot colour with tint 50 ends in the colour name, txtOdcien and ": 50%".
        If Not _eyeIsSpot Then btn_KolorOczko.Text = My.Resources.ResourceStrings.txtOczko & ": C" & _eyeCyan & " M" & _eyeMagenta & " Y" & _eyeYellow & " K" & _eyeBlack
        If _eyeIsSpot Then btn_KolorOczko.Text = My.Resources.ResourceStrings.txtOczko & ": " & _eyeColorName & " " & My.Resources.ResourceStrings.txtOdcien & ": " & _eyeSpotTint & "%"
        Narysuj_podglad()
    End Sub

    ''' <summary>
    ''' Uses the same ImpositionState exchange as the eye button. The contour fields go through the
    ''' same slots as they stand: _contourRed through CyanPercent, _contourGreen through
    ''' MagentaPercent, _contourBlue through YellowPercent, _contourAlpha through BlackPercent, and
    ''' _contourShade through IsSpotColor.
    ''' </summary>
    Private Sub OnContourColorButtonClick(ByVal d As Object, ByVal e As EventArgs) Handles btn_KolorKontur.Click
        ImpositionState.CyanPercent = _contourRed
        ImpositionState.MagentaPercent = _contourGreen
        ImpositionState.YellowPercent = _contourBlue
        ImpositionState.BlackPercent = _contourAlpha
        ImpositionState.IsSpotColor = _contourShade
        ImpositionState.SpotColorName = _contourColorName
        ImpositionState.SpotTint = _contourTint

        Form_Kolor.ShowDialog()

        _contourRed = ImpositionState.CyanPercent
        _contourGreen = ImpositionState.MagentaPercent
        _contourBlue = ImpositionState.YellowPercent
        _contourAlpha = ImpositionState.BlackPercent
        _contourShade = ImpositionState.IsSpotColor
        _contourColorName = ImpositionState.SpotColorName
        _contourTint = ImpositionState.SpotTint

        ' _contourShade selects the caption just as _eyeIsSpot does for the eye button: False
        ' shows the four C/M/Y/K numbers, True shows the spot name and tint.
        If Not _contourShade Then btn_KolorKontur.Text = My.Resources.ResourceStrings.txtKontur & ": C" & _contourRed & " M" & _contourGreen & " Y" & _contourBlue & " K" & _contourAlpha
        If _contourShade Then btn_KolorKontur.Text = My.Resources.ResourceStrings.txtKontur & ": " & _contourColorName & " " & My.Resources.ResourceStrings.txtOdcien & ": " & _contourTint & "%"
        Narysuj_podglad()
    End Sub

    Private Sub OnOptionChanged(ByVal d As Object, ByVal e As EventArgs) Handles sb_RamkaNetto.ValueChanged
        Narysuj_podglad()
    End Sub

    Private Sub OnSettingChanged(ByVal d As Object, ByVal e As EventArgs) Handles sb_RamkaBrutto.ValueChanged
        Narysuj_podglad()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the radio button that loses its check as well as the one that gains
    ''' it. Testing Checked means one click in the group leads to a single Narysuj_podglad call, not
    ''' two.
    ''' </summary>
    Private Sub OnFrontRingChecked(ByVal d As Object, ByVal e As EventArgs) Handles rb_OczkaNaRamceFront.CheckedChanged
        If rb_OczkaNaRamceFront.Checked Then
            Narysuj_podglad()
        End If
    End Sub

    Private Sub OnBackRingChecked(ByVal d As Object, ByVal e As EventArgs) Handles rb_OczkaNaRamceBack.CheckedChanged
        If rb_OczkaNaRamceBack.Checked Then
            Narysuj_podglad()
        End If
    End Sub

    Private Sub OnUserRingChecked(ByVal d As Object, ByVal e As EventArgs) Handles rb_OczkaUser.CheckedChanged
        ' Enabled is set on every CheckedChanged, including the unchecking one. This disables the
        ' offset panel when another radio button in the group takes over.
        tlp_OdsuniecieOczka.Enabled = rb_OczkaUser.Checked
        If rb_OczkaUser.Checked Then
            Narysuj_podglad()
        End If
    End Sub

    Private Sub OnMarkerThicknessChanged(ByVal d As Object, ByVal e As EventArgs) Handles nud_GruboscMarkera.ValueChanged
        Narysuj_podglad()
    End Sub

    Private Sub OnMarkerDiameterChanged(ByVal d As Object, ByVal e As EventArgs) Handles nud_SrednicaMarkera.ValueChanged
        Narysuj_podglad()
    End Sub

    Private Sub OnEyeColorEnabledChanged(ByVal d As Object, ByVal e As EventArgs) Handles sb_KolorOczka.ValueChanged
        ' The switch's Boolean Value drives the colour button directly, so the eye colour can only
        ' be picked while sb_KolorOczka is on.
        btn_KolorOczko.Enabled = sb_KolorOczka.Value
        Narysuj_podglad()
    End Sub

    Private Sub OnEyeOffsetChanged(ByVal d As Object, ByVal e As EventArgs) Handles nud_Odsuniecie.ValueChanged
        Narysuj_podglad()
    End Sub

    Private Sub OnFilePageChanged(ByVal d As Object, ByVal e As EventArgs) Handles nud_Filepage.ValueChanged
        Narysuj_podglad()
    End Sub

    ''' <summary>
    ''' Works as an accordion. Expanding panel 1 collapses panels 2 to 5. Collapsing them only sets
    ''' their Expanded state; this handler styles panel 1 alone, so the other panels get their look
    ''' from their own handlers.
    ''' </summary>
    Private Sub OnSection1ExpandedChanged(ByVal d As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel1.ExpandedChanged
        If ExpandablePanel1.Expanded Then
            ExpandablePanel2.Expanded = False
            ExpandablePanel3.Expanded = False
            ExpandablePanel4.Expanded = False
            ExpandablePanel5.Expanded = False
        End If
        ' The title font is rebuilt on every change: bold Verdana 9 while expanded, regular while
        ' collapsed.
        If ExpandablePanel1.Expanded Then ExpandablePanel1.TitleStyle.Font = New System.Drawing.Font("Verdana", 9, FontStyle.Bold) Else ExpandablePanel1.TitleStyle.Font = New System.Drawing.Font("Verdana", 9, FontStyle.Regular)
        ' While expanded, both gradient colours of the body take SB_PytajONazwe2's OnBackColor
        ' from Form_Glowna, giving a flat fill. While collapsed, they copy the panel's own title
        ' colours.
        If ExpandablePanel1.Expanded Then
            ExpandablePanel1.Style.BackColor1.Color = Form_Glowna.SB_PytajONazwe2.OnBackColor
            ExpandablePanel1.Style.BackColor2.Color = Form_Glowna.SB_PytajONazwe2.OnBackColor
        Else
            ExpandablePanel1.Style.BackColor1.Color = ExpandablePanel1.TitleStyle.BackColor1.Color
            ExpandablePanel1.Style.BackColor2.Color = ExpandablePanel1.TitleStyle.BackColor2.Color
        End If
    End Sub

    ''' <summary>
    ''' Same accordion and styling steps as panel 1, with panel 2 as the one kept open.
    ''' </summary>
    Private Sub OnSection2ExpandedChanged(ByVal d As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel2.ExpandedChanged
        If ExpandablePanel2.Expanded Then
            ExpandablePanel1.Expanded = False
            ExpandablePanel3.Expanded = False
            ExpandablePanel4.Expanded = False
            ExpandablePanel5.Expanded = False
        End If
        If ExpandablePanel2.Expanded Then ExpandablePanel2.TitleStyle.Font = New System.Drawing.Font("Verdana", 9, FontStyle.Bold) Else ExpandablePanel2.TitleStyle.Font = New System.Drawing.Font("Verdana", 9, FontStyle.Regular)
        If ExpandablePanel2.Expanded Then
            ExpandablePanel2.Style.BackColor1.Color = Form_Glowna.SB_PytajONazwe2.OnBackColor
            ExpandablePanel2.Style.BackColor2.Color = Form_Glowna.SB_PytajONazwe2.OnBackColor
        Else
            ExpandablePanel2.Style.BackColor1.Color = ExpandablePanel2.TitleStyle.BackColor1.Color
            ExpandablePanel2.Style.BackColor2.Color = ExpandablePanel2.TitleStyle.BackColor2.Color
        End If
    End Sub

    ''' <summary>
    ''' Same steps for panel 3.
    ''' </summary>
    Private Sub OnSection3ExpandedChanged(ByVal d As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel3.ExpandedChanged
        If ExpandablePanel3.Expanded Then
            ExpandablePanel1.Expanded = False
            ExpandablePanel2.Expanded = False
            ExpandablePanel4.Expanded = False
            ExpandablePanel5.Expanded = False
        End If
        If ExpandablePanel3.Expanded Then ExpandablePanel3.TitleStyle.Font = New System.Drawing.Font("Verdana", 9, FontStyle.Bold) Else ExpandablePanel3.TitleStyle.Font = New System.Drawing.Font("Verdana", 9, FontStyle.Regular)
        If ExpandablePanel3.Expanded Then
            ExpandablePanel3.Style.BackColor1.Color = Form_Glowna.SB_PytajONazwe2.OnBackColor
            ExpandablePanel3.Style.BackColor2.Color = Form_Glowna.SB_PytajONazwe2.OnBackColor
        Else
            ExpandablePanel3.Style.BackColor1.Color = ExpandablePanel3.TitleStyle.BackColor1.Color
            ExpandablePanel3.Style.BackColor2.Color = ExpandablePanel3.TitleStyle.BackColor2.Color
        End If
    End Sub

    ''' <summary>
    ''' Same steps for panel 4.
    ''' </summary>
    Private Sub OnSection4ExpandedChanged(ByVal d As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel4.ExpandedChanged
        If ExpandablePanel4.Expanded Then
            ExpandablePanel1.Expanded = False
            ExpandablePanel2.Expanded = False
            ExpandablePanel3.Expanded = False
            ExpandablePanel5.Expanded = False
        End If
        If ExpandablePanel4.Expanded Then ExpandablePanel4.TitleStyle.Font = New System.Drawing.Font("Verdana", 9, FontStyle.Bold) Else ExpandablePanel4.TitleStyle.Font = New System.Drawing.Font("Verdana", 9, FontStyle.Regular)
        If ExpandablePanel4.Expanded Then
            ExpandablePanel4.Style.BackColor1.Color = Form_Glowna.SB_PytajONazwe2.OnBackColor
            ExpandablePanel4.Style.BackColor2.Color = Form_Glowna.SB_PytajONazwe2.OnBackColor
        Else
            ExpandablePanel4.Style.BackColor1.Color = ExpandablePanel4.TitleStyle.BackColor1.Color
            ExpandablePanel4.Style.BackColor2.Color = ExpandablePanel4.TitleStyle.BackColor2.Color
        End If
    End Sub

    ''' <summary>
    ''' Same steps for panel 5, closing panels 1 to 4.
    ''' </summary>
    Private Sub OnSection5ExpandedChanged(ByVal d As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel5.ExpandedChanged
        If ExpandablePanel5.Expanded Then
            ExpandablePanel1.Expanded = False
            ExpandablePanel2.Expanded = False
            ExpandablePanel3.Expanded = False
            ExpandablePanel4.Expanded = False
        End If
        If ExpandablePanel5.Expanded Then ExpandablePanel5.TitleStyle.Font = New System.Drawing.Font("Verdana", 9, FontStyle.Bold) Else ExpandablePanel5.TitleStyle.Font = New System.Drawing.Font("Verdana", 9, FontStyle.Regular)
        If ExpandablePanel5.Expanded Then
            ExpandablePanel5.Style.BackColor1.Color = Form_Glowna.SB_PytajONazwe2.OnBackColor
            ExpandablePanel5.Style.BackColor2.Color = Form_Glowna.SB_PytajONazwe2.OnBackColor
        Else
            ExpandablePanel5.Style.BackColor1.Color = ExpandablePanel5.TitleStyle.BackColor1.Color
            ExpandablePanel5.Style.BackColor2.Color = ExpandablePanel5.TitleStyle.BackColor2.Color
        End If
    End Sub

    Private Sub OnOwnDescriptionToggled(ByVal d As Object, ByVal e As EventArgs) Handles sb_OpisWlasny.ValueChanged
        ' tb_Opis can only be edited while sb_OpisWlasny is on. Toggling the switch redraws
        ' immediately.
        tb_Opis.Enabled = sb_OpisWlasny.Value
        Narysuj_podglad()
    End Sub

    Private Sub OnFontSizeChanged(ByVal d As Object, ByVal e As EventArgs) Handles nud_StopienPisma.ValueChanged
        Narysuj_podglad()
    End Sub

    ''' <summary>
    ''' Edits to tb_Opis trigger no call while typing. Narysuj_podglad runs when the box loses
    ''' focus, and only if sb_OpisWlasny is on.
    ''' </summary>
    Private Sub OnDescriptionLostFocus(ByVal d As Object, ByVal e As EventArgs) Handles tb_Opis.LostFocus
        If sb_OpisWlasny.Value Then
            Narysuj_podglad()
        End If
    End Sub

    Private Sub OnBoldToggled(ByVal d As Object, ByVal e As EventArgs) Handles sb_Bold.ValueChanged
        Narysuj_podglad()
    End Sub

    Private Sub OnCenterCrossToggled(ByVal d As Object, ByVal e As EventArgs) Handles sb_SrodekOczka.ValueChanged
        Narysuj_podglad()
    End Sub

    ''' <summary>
    ''' Adds one circle to the page, passing centre x,y, radius r, kolor_kontur, kolor_oczko and
    ''' line width kontur, in that order. DrawEye is Public, yet it reads sb_SrodekOczka at call
    ''' time, so the switch on this form decides the cross for every caller.
    ''' </summary>
    Public Sub DrawEye(ByVal x As Single, ByVal y As Single, ByVal r As Single, ByVal kolor_kontur As ceTe.DynamicPDF.Color, ByVal kolor_oczko As ceTe.DynamicPDF.Color, ByVal kontur As Single, ByVal Page As ceTe.DynamicPDF.Page)
        Page.Elements.Add(New ceTe.DynamicPDF.PageElements.Circle(x, y, r, kolor_kontur, kolor_oczko, kontur))
        ' The two cross lines span the full diameter through the centre. For x 50, y 50 and r 10
        ' they run from (40,50) to (60,50) and from (50,40) to (50,60). Both use the contour
        ' colour and width and are added after the circle in the page's element list.
        If sb_SrodekOczka.Value Then Page.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x - r, y, x + r, y, kontur, kolor_kontur))
        If sb_SrodekOczka.Value Then Page.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x, y - r, x, y + r, kontur, kolor_kontur))
    End Sub

    Private Sub OnCenterSpacingChanged(ByVal d As Object, ByVal e As EventArgs) Handles nud_OdstepSrodkow.ValueChanged
        Narysuj_podglad()
    End Sub

    Private Sub OnDoubleRingToggled(ByVal d As Object, ByVal e As EventArgs) Handles sb_Podwojne.ValueChanged
        ' The centre-spacing panel is only usable while the double option is on.
        If sb_Podwojne.Value Then
            tlp_OdstepSrodkow.Enabled = True
        Else
            tlp_OdstepSrodkow.Enabled = False
        End If
        Narysuj_podglad()
    End Sub

    Private Sub OnSegmentFillToggled(ByVal d As Object, ByVal e As EventArgs) Handles sb_WypelnienieWycinkiem.ValueChanged
        ' Segment fill and btn_KolorRamki are mutually exclusive: turning the segment on disables
        ' the frame colour button, and turning it off re-enables it.
        If sb_WypelnienieWycinkiem.Value Then
            tlp_Wycinek.Enabled = True
            btn_KolorRamki.Enabled = False
        Else
            tlp_Wycinek.Enabled = False
            btn_KolorRamki.Enabled = True
        End If
        Narysuj_podglad()
    End Sub

    Private Sub OnSegmentChanged(ByVal d As Object, ByVal e As EventArgs) Handles NUD_SWL.ValueChanged
        Narysuj_podglad()
    End Sub

    Private Sub OnSpinnerChanged(ByVal d As Object, ByVal e As EventArgs) Handles NUD_OWL.ValueChanged
        Narysuj_podglad()
    End Sub

    Private Sub OnPiCountChanged(ByVal d As Object, ByVal e As EventArgs) Handles nud_CiecPI.ValueChanged
        ' With zero vertical cuts there is nothing to correct, so the correction panel is
        ' disabled.
        If nud_CiecPI.Value > 0 Then
            tlp_KorektaPI.Enabled = True
        Else
            tlp_KorektaPI.Enabled = False
        End If
        If nud_CiecPI.Value > 0 Then
            ' The correction number ranges over the cuts 1 to N. When N is 0, the maximum stays at
            ' 1.
            nud_NrKorektyPI.Maximum = nud_CiecPI.Value
        Else
            nud_NrKorektyPI.Maximum = 1
        End If

        Dim mem As Boolean

        ' ReDim with upper bound N gives slots 0 to N, and only 1 to N are filled. Rebuilding the
        ' array also discards any earlier manual corrections made through nud_KLewa.
        ReDim _verticalCutPositions(Convert.ToInt32(nud_CiecPI.Value))
        ' Even spacing of N divisions over _pageWidth, rounded to Integer on assignment. For
        ' example, 1000 with 3 divisions gives 250, so positions 250, 500 and 750.
        _verticalCutSpacing = (_pageWidth / Convert.ToSingle(nud_CiecPI.Value + 1))
        Dim a As Integer
        For a = 1 To Convert.ToInt32(nud_CiecPI.Value)
            _verticalCutPositions(a) = _verticalCutSpacing * a
        Next

        ' _labelGrid is reallocated without Preserve from both current cut counts. A change to
        ' either spinner therefore clears it.
        ReDim _labelGrid(Convert.ToInt32(nud_CiecPI.Value), Convert.ToInt32(nud_CiecPZ.Value))

        mem = _isPreviewEnabled
        ' _isPreviewEnabled is held False while the spinner is rewritten and restored afterwards, even if
        ' it was already False.
        _isPreviewEnabled = False

        If nud_CiecPI.Value > 0 Then
            ' The range is first widened to include 0, the scaled page width and the new target,
            ' so the new Value fits inside it. For a cut at 250 with ScaleFactor 1, Minimum drops
            ' to at most 0 and Maximum rises to at least 250.
            nud_KLewa.Minimum = Math.Min(nud_KLewa.Minimum, Math.Min(0D, CDec(CInt(_verticalCutPositions(nud_NrKorektyPI.Value) * SettingsExporter.ScaleFactor))))
            nud_KLewa.Maximum = Math.Max(nud_KLewa.Maximum, Math.Max(CDec(CInt(_pageWidth) * SettingsExporter.ScaleFactor), CDec(CInt(_verticalCutPositions(nud_NrKorektyPI.Value) * SettingsExporter.ScaleFactor))))
            ' Setting Value raises nud_KLewa.ValueChanged when the value differs.
            ' OnPiCorrectionValueChanged then writes Value * UnitScale back into the same slot and
            ' calls Narysuj_podglad while _isPreviewEnabled is False.
            nud_KLewa.Value = CInt(_verticalCutPositions(nud_NrKorektyPI.Value) * SettingsExporter.ScaleFactor)
            ' After the value is placed, the range is narrowed to ±100 around it. The cut at 250
            ' then allows 150 to 350, so one correction cannot move the cut far from its computed
            ' place.
            nud_KLewa.Minimum = (CInt(_verticalCutPositions(nud_NrKorektyPI.Value) * SettingsExporter.ScaleFactor) - 100)
            nud_KLewa.Maximum = (CInt(_verticalCutPositions(nud_NrKorektyPI.Value) * SettingsExporter.ScaleFactor) + 100)
        End If
        _isPreviewEnabled = mem

        ' Runs once after _isPreviewEnabled is restored, so the rebuilt cut positions are drawn.
        Narysuj_podglad()
    End Sub

    Private Sub OnPzCountChanged(ByVal d As Object, ByVal e As EventArgs) Handles nud_CiecPZ.ValueChanged
        If nud_CiecPZ.Value > 0 Then
            tlp_KorektaPZ.Enabled = True
        Else
            tlp_KorektaPZ.Enabled = False
        End If
        If nud_CiecPZ.Value > 0 Then
            ' Same rule for horizontal cuts: the maximum equals the cut count, or 1 when it is 0.
            nud_NrKorektyPZ.Maximum = nud_CiecPZ.Value
        Else
            nud_NrKorektyPZ.Maximum = 1
        End If

        Dim mem As Boolean

        ' Slot 0 is unused here too: divisions 1 to N, with spacing _pageHeight / (N + 1) rounded
        ' to Integer.
        ReDim _horizontalCutPositions(Convert.ToInt32(nud_CiecPZ.Value))
        _horizontalCutSpacing = (_pageHeight / Convert.ToSingle(nud_CiecPZ.Value + 1))
        Dim a As Integer
        For a = 1 To Convert.ToInt32(nud_CiecPZ.Value)
            _horizontalCutPositions(a) = _horizontalCutSpacing * a
        Next

        ' Reallocated from both counts, exactly as in OnPiCountChanged, so the horizontal spinner
        ' clears _labelGrid as well.
        ReDim _labelGrid(Convert.ToInt32(nud_CiecPI.Value), Convert.ToInt32(nud_CiecPZ.Value))

        mem = _isPreviewEnabled
        _isPreviewEnabled = False

        If nud_CiecPZ.Value > 0 Then
            ' Same widen, set, then narrow to ±100 sequence as for nud_KLewa, using _pageHeight
            ' and the horizontal position selected by nud_NrKorektyPZ.
            nud_KGora.Minimum = Math.Min(nud_KGora.Minimum, Math.Min(0D, CDec(CInt(_horizontalCutPositions(nud_NrKorektyPZ.Value) * SettingsExporter.ScaleFactor))))
            nud_KGora.Maximum = Math.Max(nud_KGora.Maximum, Math.Max(CDec(CInt(_pageHeight) * SettingsExporter.ScaleFactor), CDec(CInt(_horizontalCutPositions(nud_NrKorektyPZ.Value) * SettingsExporter.ScaleFactor))))
            nud_KGora.Value = CInt(_horizontalCutPositions(nud_NrKorektyPZ.Value) * SettingsExporter.ScaleFactor)
            nud_KGora.Minimum = (CInt(_horizontalCutPositions(nud_NrKorektyPZ.Value) * SettingsExporter.ScaleFactor) - 100)
            nud_KGora.Maximum = (CInt(_horizontalCutPositions(nud_NrKorektyPZ.Value) * SettingsExporter.ScaleFactor) + 100)
        End If
        _isPreviewEnabled = mem

        Narysuj_podglad()
    End Sub

    Private Sub OnFromRightToggled(ByVal d As Object, ByVal e As EventArgs) Handles sb_ZzPrawej.ValueChanged
        Narysuj_podglad()
    End Sub

    Private Sub OnFromBottomToggled(ByVal d As Object, ByVal e As EventArgs) Handles sb_ZDolu.ValueChanged
        Narysuj_podglad()
    End Sub

    Private Sub OnOverlapLeftRightChanged(ByVal d As Object, ByVal e As EventArgs) Handles nud_ZakladkaLP.ValueChanged
        Narysuj_podglad()
    End Sub

    Private Sub OnOverlapTopBottomChanged(ByVal d As Object, ByVal e As EventArgs) Handles nud_ZakladkaGD.ValueChanged
        Narysuj_podglad()
    End Sub

    ''' <summary>
    ''' Runs when another vertical cut is chosen for correction. It moves nud_KLewa to that cut's
    ''' scaled position and re-centres its ±100 range. It has no Narysuj_podglad call of its own; a
    ''' draw only follows through nud_KLewa's ValueChanged when the value actually changes.
    ''' </summary>
    Private Sub ResetPiCorrectionRange(ByVal d As Object, ByVal e As EventArgs) Handles nud_NrKorektyPI.ValueChanged
        Try
            Dim mem As Boolean
            mem = _isPreviewEnabled
            _isPreviewEnabled = False

            ' Same widen, set, narrow order as in OnPiCountChanged. Reversing it could leave the
            ' new Value outside the spinner's old range.
            nud_KLewa.Minimum = Math.Min(nud_KLewa.Minimum, Math.Min(0D, CDec(CInt(_verticalCutPositions(nud_NrKorektyPI.Value) * SettingsExporter.ScaleFactor))))
            nud_KLewa.Maximum = Math.Max(nud_KLewa.Maximum, Math.Max(CDec(CInt(_pageWidth) * SettingsExporter.ScaleFactor), CDec(CInt(_verticalCutPositions(nud_NrKorektyPI.Value) * SettingsExporter.ScaleFactor))))
            nud_KLewa.Value = CInt(_verticalCutPositions(nud_NrKorektyPI.Value) * SettingsExporter.ScaleFactor)
            nud_KLewa.Minimum = (CInt(_verticalCutPositions(nud_NrKorektyPI.Value) * SettingsExporter.ScaleFactor) - 100)
            nud_KLewa.Maximum = (CInt(_verticalCutPositions(nud_NrKorektyPI.Value) * SettingsExporter.ScaleFactor) + 100)
            ' The restore sits inside the Try. Any exception from the rewrite is caught and
            ' discarded, and then this line is not reached.
            _isPreviewEnabled = mem
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OnPiCorrectionValueChanged(ByVal d As Object, ByVal e As EventArgs) Handles nud_KLewa.ValueChanged
        ' Stores the user's correction for the selected vertical cut as nud_KLewa.Value times
        ' UnitScale. For example, 300 with UnitScale 1 stores 300 in the slot chosen by
        ' nud_NrKorektyPI.
        _verticalCutPositions(nud_NrKorektyPI.Value) = (nud_KLewa.Value * SettingsExporter.UnitScale)

        Narysuj_podglad()
    End Sub

    ''' <summary>
    ''' Horizontal counterpart of ResetPiCorrectionRange: moves nud_KGora to the selected horizontal
    ''' cut and re-centres its ±100 range.
    ''' </summary>
    Private Sub ResetPzCorrectionRange(ByVal d As Object, ByVal e As EventArgs) Handles nud_NrKorektyPZ.ValueChanged
        Try
            Dim mem As Boolean
            mem = _isPreviewEnabled
            _isPreviewEnabled = False

            ' Widening before setting Value, then narrowing, follows the same order as for
            ' nud_KLewa.
            nud_KGora.Minimum = Math.Min(nud_KGora.Minimum, Math.Min(0D, CDec(CInt(_horizontalCutPositions(nud_NrKorektyPZ.Value) * SettingsExporter.ScaleFactor))))
            nud_KGora.Maximum = Math.Max(nud_KGora.Maximum, Math.Max(CDec(CInt(_pageHeight) * SettingsExporter.ScaleFactor), CDec(CInt(_horizontalCutPositions(nud_NrKorektyPZ.Value) * SettingsExporter.ScaleFactor))))
            nud_KGora.Value = CInt(_horizontalCutPositions(nud_NrKorektyPZ.Value) * SettingsExporter.ScaleFactor)
            nud_KGora.Minimum = (CInt(_horizontalCutPositions(nud_NrKorektyPZ.Value) * SettingsExporter.ScaleFactor) - 100)
            nud_KGora.Maximum = (CInt(_horizontalCutPositions(nud_NrKorektyPZ.Value) * SettingsExporter.ScaleFactor) + 100)
            _isPreviewEnabled = mem
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OnPzCorrectionValueChanged(ByVal d As Object, ByVal e As EventArgs) Handles nud_KGora.ValueChanged
        ' Stores nud_KGora.Value times UnitScale as the correction for the horizontal cut selected
        ' by nud_NrKorektyPZ. The next rebuild of the array in OnPzCountChanged overwrites it.
        _horizontalCutPositions(nud_NrKorektyPZ.Value) = (nud_KGora.Value * SettingsExporter.UnitScale)

        Narysuj_podglad()
    End Sub
End Class
End Namespace
