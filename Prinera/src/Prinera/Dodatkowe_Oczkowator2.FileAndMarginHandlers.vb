' Holds the eyelet form's handlers for choosing the source file, bleed, margin fields, frame
' colour and saving settings, plus a millimetre grid drawer for PDF pages. Most handlers change
' control values while _isPreviewEnabled is cleared, so the nested ValueChanged handlers run with
' preview off, and then call Narysuj_podglad once at the end. Top and left margins push their
' value into bottom and right, but not the reverse. Saving writes one semicolon-separated line per
' group of settings, with colour names escaped so the field count per line stays fixed.
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Class Dodatkowe_Oczkowator2
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Written as the last field of the contour colour line when settings are saved.
    ''' </summary>
    Private _contourTint As Byte

    ''' <summary>
    ''' Fires when the top margin changes and copies it into the bottom margin, so top and bottom
    ''' stay equal unless the bottom is edited on its own.
    ''' </summary>
    Private Sub OnBottomSyncChanged(sender As Object, e As EventArgs) Handles nud_Top.ValueChanged
        ' The previous flag is restored rather than set to True, so a call made while preview is
        ' already off leaves it off.
        Dim previousFlag As Boolean = _isPreviewEnabled
        _isPreviewEnabled = False
        ' This assignment raises nud_Bottom.ValueChanged, so UpdateTopBottomLabels runs here while
        ' preview is disabled.
        nud_Bottom.Value = nud_Top.Value
        _isPreviewEnabled = previousFlag
        ' Turns the top/bottom label red when the two values differ. Otherwise it takes the colour
        ' of LabelX11 as the normal colour.
        If nud_Bottom.Value <> nud_Top.Value Then
            LabelX9.ForeColor = Color.Red
        Else
            LabelX9.ForeColor = LabelX11.ForeColor
        End If
        Narysuj_podglad()
    End Sub
     ''' <summary>
    ''' rysuje na stronie siatkę z prostokątami 1 x 1 mm
    ''' </summary>
    ''' <param name="MyPage">strona dla której rysowana jest siatka</param>
    ''' <param name="H_strony">szerokość w mm</param>
    ''' <param name="V_strony">wysokość w mm</param>
    Sub Rysuj_Siatke_mm(ByVal MyPage As ceTe.DynamicPDF.Page, ByVal H_strony As Single, ByVal V_strony As Single)
        ' The grey is 30% black only, and every grid line uses it.
        Dim cs As ceTe.DynamicPDF.CmykColor = New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0.3F)
        Dim k As Integer

        ' Draws vertical lines, one per millimetre from 0 to CInt(H_strony) inclusive. For
        ' H_strony = 210 that is 211 thin lines. The 5 mm and 10 mm passes then draw 43 and 22
        ' thicker lines over the same positions, so a 10 mm mark is drawn three times. Each line
        ' spans the full page height.
        For k = 0 To CInt(H_strony) 'os pozioma
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(k * SettingsExporter.UnitScale, 0 * SettingsExporter.UnitScale, k * SettingsExporter.UnitScale, V_strony * SettingsExporter.UnitScale, 0.1F, cs))
        Next
        For k = 0 To CInt(H_strony) Step 5  'os pozioma
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(k * SettingsExporter.UnitScale, 0 * SettingsExporter.UnitScale, k * SettingsExporter.UnitScale, V_strony * SettingsExporter.UnitScale, 0.3F, cs))
        Next
        For k = 0 To CInt(H_strony) Step 10  'os pozioma
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(k * SettingsExporter.UnitScale, 0 * SettingsExporter.UnitScale, k * SettingsExporter.UnitScale, V_strony * SettingsExporter.UnitScale, 0.6F, cs))
        Next

        ' Draws horizontal lines across the full width in the same three passes. Adding 0 does not
        ' change the bound.
        For k = 0 To CInt(V_strony + 0) 'os pionowa
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0 * SettingsExporter.UnitScale, k * SettingsExporter.UnitScale, H_strony * SettingsExporter.UnitScale, k * SettingsExporter.UnitScale, 0.1F, cs))
        Next

        For k = 0 To CInt(V_strony + 0) Step 5  'os pionowa
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0 * SettingsExporter.UnitScale, k * SettingsExporter.UnitScale, H_strony * SettingsExporter.UnitScale, k * SettingsExporter.UnitScale, 0.3F, cs))
        Next

        For k = 0 To CInt(V_strony + 0) Step 10  'os pionowa
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0 * SettingsExporter.UnitScale, k * SettingsExporter.UnitScale, H_strony * SettingsExporter.UnitScale, k * SettingsExporter.UnitScale, 0.6F, cs))
        Next
    End Sub

    ''' <summary>
    ''' Overwrites the settings file in SettingsExporter.BasePath. Each WriteLine is one record, so
    ''' the loading code depends on this exact line order and field order.
    ''' </summary>
    Private Sub SaveSettings_Click(sender As Object, e As EventArgs) Handles ButtonX_Zapisz.Click
        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Dim Plik As String = SettingsExporter.BasePath & "\" & "Dodatkowy_oczkowator_ustawienia.dat"
            Using objWriter As New System.IO.StreamWriter(Plik)
            ' The first line records the application's major and minor version, prefixed with "w".
            objWriter.WriteLine("w" & CStr(My.Application.Info.Version.Major) & ";" & CStr(My.Application.Info.Version.Minor))
            objWriter.WriteLine(CStr(nud_SpadPlik.Value) & ";" & CStr(nud_SpadDodany.Value) & ";" & CStr(sb_WypelnienieWycinkiem.Value) & ";" & CStr(NUD_SWL.Value) & ";" & CStr(NUD_OWL.Value))
            objWriter.WriteLine(CStr(nud_Top.Value) & ";" & CStr(nud_Bottom.Value) & ";" & CStr(nud_Left.Value) & ";" & CStr(nud_Right.Value) & ";" & CStr(rb_OczkaNaRamceFront.Checked) & ";" & CStr(rb_OczkaNaRamceBack.Checked) & ";" & CStr(rb_OczkaUser.Checked) & ";" & CStr(nud_Odsuniecie.Value))
            ' The marker thickness is written with the invariant culture, so its decimal separator
            ' is a dot. The other numbers go through CStr and follow the current culture.
            objWriter.WriteLine(CStr(nud_SrednicaMarkera.Value) & ";" & nud_GruboscMarkera.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ";" & CStr(sb_SrodekOczka.Value) & ";" & CStr(sb_KolorOczka.Value) & ";" & CStr(sb_RamkaNetto.Value) & ";" & CStr(sb_RamkaBrutto.Value) & ";" & CStr(sb_Podwojne.Value) & ";" & CStr(nud_OdstepSrodkow.Value))
            objWriter.WriteLine(CStr(sb_OpisWlasny.Value) & ";" & CStr(nud_StopienPisma.Value) & ";" & CStr(sb_Bold.Value))
            ' The description text takes a whole line of its own.
            objWriter.WriteLine(tb_Opis.Text)
            objWriter.WriteLine(CStr(sb_ZzPrawej.Value) & ";" & CStr(nud_ZakladkaLP.Value) & ";" & CStr(sb_ZDolu.Value) & ";" & CStr(nud_ZakladkaGD.Value))
            ' Colour names are stored with ";" replaced by "%", so a name containing the separator
            ' cannot add fields to the line.
            objWriter.WriteLine(CStr(_isSpotColor) & ";" & CStr(_colorCyan) & ";" & CStr(_colorBlack) & ";" & CStr(_colorMagenta) & ";" & CStr(_colorYellow) & ";" & _colorName.Replace(";", "%") & ";" & CStr(_spotTint))
            objWriter.WriteLine(CStr(_eyeIsSpot) & ";" & CStr(_eyeCyan) & ";" & CStr(_eyeBlack) & ";" & CStr(_eyeMagenta) & ";" & CStr(_eyeYellow) & ";" & _eyeColorName.Replace(";", "%") & ";" & CStr(_eyeSpotTint))
            objWriter.WriteLine(CStr(_contourShade) & ";" & CStr(_contourRed) & ";" & CStr(_contourAlpha) & ";" & CStr(_contourGreen) & ";" & CStr(_contourBlue) & ";" & _contourColorName.Replace(";", "%") & ";" & CStr(_contourTint))
            objWriter.WriteLine(sb_RysujOczka.Value)
            objWriter.Close()
            End Using
            System.Windows.Forms.Cursor.Current = Cursors.Default
        Catch ex As Exception
            ' Any failure while writing ends in this message dialog. The wait cursor is not reset
            ' on this path.
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(64340), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
        End Try
    End Sub
    ''' <summary>
    ''' Loads a source file for the preview and resets the page, cut, correction and crop fields.
    ''' The two cut values are kept across the reset.
    ''' </summary>
    Private Sub OpenFile_Click(sender As Object, e As EventArgs) Handles ButtonX_Otworz.Click
        ' Convert.ToInt32 rounds to even, so a saved value of 2.5 comes back as 2.
        Dim savedCiecPI As Integer = Convert.ToInt32(nud_CiecPI.Value)
        Dim savedCiecPZ As Integer = Convert.ToInt32(nud_CiecPZ.Value)

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            _footerText = OpenFileDialog1.FileName
            ' Files whose lower-cased extension differs from the looked-up string go through
            ' ConvertSourceToPdf first. An empty result means conversion gave nothing, and the
            ' handler stops.
            If System.IO.Path.GetExtension(_footerText).ToLower() <> StringTable.StringTable.LookupString(43468) Then
                'nie jest pdf
                _footerText = ImpositionState.ConvertSourceToPdf(OpenFileDialog1.FileName, 1)
            End If
            If _footerText = "" Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            _isPreviewEnabled = False
            nud_Filepage.Value = 1
            ' Calls ConvertSourceToPdf again with page 1 on the PDF path. Only a non-empty result
            ' leads to the fields being set up.
            If ImpositionState.ConvertSourceToPdf(_footerText, 1) <> "" Then
                nud_CiecPI.Value = 0
                nud_CiecPZ.Value = 0
                ' Both cut values were just set to 0, so at this point both checks disable their
                ' correction panels. A positive PI cut enables the PZ panel, and the reverse.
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

                nud_KLewa.Minimum = 0
                nud_KGora.Minimum = 0

                ' The crop offset limits come from SettingsExporter.CurrentPage's crop box, which
                ' is read after the conversion call above.
                nud_KLewa.Maximum = SettingsExporter.CurrentPage.CropBox.Width
                nud_KGora.Maximum = SettingsExporter.CurrentPage.CropBox.Height
                nud_KLewa.Value = 0
                nud_KGora.Value = 0
                ' The button shows the file path shortened to 28 characters.
                ButtonX_Otworz.Text = SettingsExporter.Abbreviate(_footerText, 28)
                nud_Filepage.Maximum = ImpositionState.SourcePageCount
                _isPreviewEnabled = True
                ' The saved cut values are restored only after preview is re-enabled, so their
                ' change handlers run with preview on.
                nud_CiecPI.Value = savedCiecPI
                nud_CiecPZ.Value = savedCiecPZ
                Narysuj_podglad()
                ButtonX_Wykonaj.Enabled = True
            Else
                _isPreviewEnabled = False
            End If
        Else
            _isPreviewEnabled = False
        End If
        Me.Refresh()
    End Sub
    Private Sub PickColor_Click(sender As Object, e As EventArgs) Handles btn_KolorRamki.Click
        ' The shared ImpositionState fields carry the colour to and from Form_Kolor. CyanPercent,
        ' MagentaPercent, YellowPercent and BlackPercent take _colorCyan, _colorMagenta,
        ' _colorYellow and _colorBlack.
        ImpositionState.CyanPercent = _colorCyan
        ImpositionState.MagentaPercent = _colorMagenta
        ImpositionState.YellowPercent = _colorYellow
        ImpositionState.BlackPercent = _colorBlack
        ImpositionState.IsSpotColor = _isSpotColor
        ImpositionState.SpotColorName = _colorName
        ImpositionState.SpotTint = _spotTint

        ' Form_Kolor is shown modally. The shared fields are read back whatever way the dialog is
        ' closed.
        My.Forms.Form_Kolor.ShowDialog()
        _colorCyan = ImpositionState.CyanPercent
        _colorMagenta = ImpositionState.MagentaPercent
        _colorYellow = ImpositionState.YellowPercent
        _colorBlack = ImpositionState.BlackPercent
        _isSpotColor = ImpositionState.IsSpotColor
        _colorName = ImpositionState.SpotColorName
        _spotTint = ImpositionState.SpotTint
        ' When _isSpotColor is set, the button shows the colour name and tint; otherwise it shows
        ' the CMYK parts.
        If Not _isSpotColor Then
            btn_KolorRamki.Text = My.Resources.ResourceStrings.txtKolor & StringTable.StringTable.LookupString(43296) & _colorCyan & StringTable.StringTable.LookupString(43306) & _colorMagenta & StringTable.StringTable.LookupString(43318) & _colorYellow & StringTable.StringTable.LookupString(43330) & _colorBlack
        End If
        If _isSpotColor Then btn_KolorRamki.Text = My.Resources.ResourceStrings.txtKolor & StringTable.StringTable.LookupString(41552) & _colorName & StringTable.StringTable.LookupString(43368) & My.Resources.ResourceStrings.txtOdcien & StringTable.StringTable.LookupString(41552) & _spotTint & StringTable.StringTable.LookupString(44466)
        Narysuj_podglad()
    End Sub
    ''' <summary>
    ''' Recomputes _totalBleed from file bleed plus added bleed. With 0 + 0, eyelet placement is
    ''' forced to the user option and both frame-based options are disabled. With 3 + 0, they are
    ''' enabled again, but the user option stays checked.
    ''' </summary>
    Private Sub UpdateSpacingOptions(sender As Object, e As EventArgs) Handles nud_SpadPlik.ValueChanged, nud_SpadDodany.ValueChanged
        Dim previousFlag As Boolean = _isPreviewEnabled
        _isPreviewEnabled = False
        ' _totalBleed is kept in a field rather than a local.
        _totalBleed = nud_SpadPlik.Value + nud_SpadDodany.Value
        If _totalBleed = 0 Then
            rb_OczkaUser.Checked = True
            rb_OczkaNaRamceFront.Enabled = False
            rb_OczkaNaRamceBack.Enabled = False
        Else
            rb_OczkaNaRamceFront.Enabled = True
            rb_OczkaNaRamceBack.Enabled = True
        End If
        _isPreviewEnabled = previousFlag
        Narysuj_podglad()
    End Sub
    ''' <summary>
    ''' Only marks a mismatch and redraws. Unlike the top handler, it never writes back into
    ''' nud_Top, so an edited bottom value stays different.
    ''' </summary>
    Private Sub UpdateTopBottomLabels(sender As Object, e As EventArgs) Handles nud_Bottom.ValueChanged
        If nud_Bottom.Value <> nud_Top.Value Then
            LabelX9.ForeColor = Color.Red
        Else
            LabelX9.ForeColor = LabelX11.ForeColor
        End If
        Narysuj_podglad()
    End Sub
    ''' <summary>
    ''' Mirrors OnBottomSyncChanged for the horizontal margins: the left value is copied into the
    ''' right one while preview is off. Setting nud_Right fires UpdateLeftRightLabels.
    ''' </summary>
    Private Sub OnRightSyncChanged(sender As Object, e As EventArgs) Handles nud_Left.ValueChanged
        Dim previousFlag As Boolean = _isPreviewEnabled
        _isPreviewEnabled = False
        nud_Right.Value = nud_Left.Value
        _isPreviewEnabled = previousFlag

        ' LabelX14 turns red on a mismatch; LabelX17's colour is used as the normal colour.
        If nud_Right.Value <> nud_Left.Value Then
            LabelX14.ForeColor = Color.Red
        Else
            LabelX14.ForeColor = LabelX17.ForeColor
        End If
        Narysuj_podglad()
    End Sub
    ''' <summary>
    ''' Like UpdateTopBottomLabels, this does not copy back into nud_Left, so editing the right
    ''' margin is the only way for left and right to differ.
    ''' </summary>
    Private Sub UpdateLeftRightLabels(sender As Object, e As EventArgs) Handles nud_Right.ValueChanged
        If nud_Right.Value <> nud_Left.Value Then
            LabelX14.ForeColor = Color.Red
        Else
            LabelX14.ForeColor = LabelX17.ForeColor
        End If
        Narysuj_podglad()
    End Sub

End Class
End Namespace
