' Returns the form to its starting state each time it loads. ResetForm applies the colour scheme,
' reads saved settings from a file under the settings base path, closes the viewer and removes a
' temporary file under the same base path. It then rebuilds the frame, eye and contour colour
' captions and sets each panel's and control's enabled, checked and value state. Captions and
' switch-driven enabling run after the settings read, so they show whatever that read leaves in
' the fields and switches. DeleteTempFile removes the same temporary file and has an event-handler
' signature, so it can be wired to any event.
Imports System.IO

Namespace Prinera
Partial Public Class Dodatkowe_Oczkowator2
    Inherits DevComponents.DotNetBar.Office2007Form

    Private _contourShadePercent As Byte

    ''' <summary>
    ''' The existence check means File.Delete only runs when the file is present, so a missing file
    ''' is simply skipped.
    ''' </summary>
    Private Sub DeleteTempFile(ByVal sender As Object, ByVal e As System.EventArgs)
        If File.Exists(SettingsExport.SettingsExporter.BasePath & StringTable.StringTable.LookupString(64088)) = True Then
            File.Delete(SettingsExport.SettingsExporter.BasePath & StringTable.StringTable.LookupString(64088))
        End If
    End Sub

    ''' <summary>
    ''' Handles Me.Load, so the whole reset runs on every load of the form.
    ''' </summary>
    Private Sub ResetForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        _isPreviewEnabled = False
        SettingsExport.SettingsExporter.ApplyColorScheme(Me)

        OdczytajBiezaceUstawienia_Oczkowator(SettingsExport.SettingsExporter.BasePath & StringTable.StringTable.LookupString(64236))

        ButtonX_Wykonaj.Enabled = False

        ButtonX_Otworz.Text = My.Resources.ResourceStrings.txtOtworz
        _isSizeCaptionSwapped = False

        ' The viewer is closed before the temporary file is deleted further down.
        Viewer.Close()

        If File.Exists(SettingsExport.SettingsExporter.BasePath & StringTable.StringTable.LookupString(64088)) = True Then
            File.Delete(SettingsExport.SettingsExporter.BasePath & StringTable.StringTable.LookupString(64088))
        End If


        ' Exactly one caption branch runs. Without a named colour the caption lists CMYK,
        ' otherwise the colour name and the shade from _spotTint. The eye and contour captions
        ' below follow the same rule with their own flags.
        If _isSpotColor = False Then
            ' Overwriting _colorName here means a spot-colour name left in the field does not
            ' carry over into CMYK mode.
            _colorName = StringTable.StringTable.LookupString(61848)
            btn_KolorRamki.Text = My.Resources.ResourceStrings.txtKolor & StringTable.StringTable.LookupString(43296) & _colorCyan & StringTable.StringTable.LookupString(43306) & _colorMagenta & StringTable.StringTable.LookupString(43318) & _colorYellow & StringTable.StringTable.LookupString(43330) & _colorBlack
        End If
        If _isSpotColor = True Then
            btn_KolorRamki.Text = My.Resources.ResourceStrings.txtKolor & StringTable.StringTable.LookupString(41552) & _colorName & StringTable.StringTable.LookupString(43368) & My.Resources.ResourceStrings.txtOdcien & StringTable.StringTable.LookupString(41552) & _spotTint & StringTable.StringTable.LookupString(44466)
        End If

        If _eyeIsSpot = False Then
            btn_KolorOczko.Text = My.Resources.ResourceStrings.txtOczko & StringTable.StringTable.LookupString(43296) & _eyeCyan & StringTable.StringTable.LookupString(43306) & _eyeMagenta & StringTable.StringTable.LookupString(43318) & _eyeYellow & StringTable.StringTable.LookupString(43330) & _eyeBlack
        End If
        If _eyeIsSpot = True Then
            btn_KolorOczko.Text = My.Resources.ResourceStrings.txtOczko & StringTable.StringTable.LookupString(41552) & _eyeColorName & StringTable.StringTable.LookupString(43368) & My.Resources.ResourceStrings.txtOdcien & StringTable.StringTable.LookupString(41552) & _eyeSpotTint & StringTable.StringTable.LookupString(44466)
        End If

        ' The contour caption puts _contourRed, _contourGreen, _contourBlue and _contourAlpha
        ' between the same separators that the other captions use for C, M, Y and K.
        If _contourShade = False Then
            btn_KolorKontur.Text = My.Resources.ResourceStrings.txtKontur & StringTable.StringTable.LookupString(43296) & _contourRed & StringTable.StringTable.LookupString(43306) & _contourGreen & StringTable.StringTable.LookupString(43318) & _contourBlue & StringTable.StringTable.LookupString(43330) & _contourAlpha
        End If
        If _contourShade = True Then
            btn_KolorKontur.Text = My.Resources.ResourceStrings.txtKontur & StringTable.StringTable.LookupString(41552) & _contourColorName & StringTable.StringTable.LookupString(43368) & My.Resources.ResourceStrings.txtOdcien & StringTable.StringTable.LookupString(41552) & _contourTint & StringTable.StringTable.LookupString(44466)
        End If

        'odsuniecie oczek od wybranybch elementow stonki nie wylaczaj 
        tlp_OdsuniecieOczka.Enabled = rb_OczkaUser.Checked

        'zamkniecie wszystkich Expanderow
        ExpandablePanel1.Expanded = False
        ExpandablePanel2.Expanded = False
        ExpandablePanel3.Expanded = False
        ExpandablePanel4.Expanded = False
        ExpandablePanel5.Expanded = False

        ' Each of these enabled states copies its switch value, so the control is usable only when
        ' its switch is on.
        tb_Opis.Enabled = sb_OpisWlasny.Value

        btn_KolorOczko.Enabled = sb_KolorOczka.Value

        ' Exactly one of the cutout panel and the frame colour button stays enabled. With cutout
        ' fill on, the panel is enabled and the button is disabled, and the reverse when it is
        ' off.
        If sb_WypelnienieWycinkiem.Value = True Then
            tlp_Wycinek.Enabled = True
            btn_KolorRamki.Enabled = False
        Else
            tlp_Wycinek.Enabled = False
            btn_KolorRamki.Enabled = True
        End If

        ' Both values are zeroed first, so the two checks below always take their Else branches
        ' and leave both correction panels disabled. A value on PI enables the PZ panel, and a
        ' value on PZ enables the PI panel.
        nud_CiecPI.Value = 0
        nud_CiecPZ.Value = 0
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

        ' Both correction numbers start again at 1.
        nud_NrKorektyPI.Value = 1
        nud_NrKorektyPZ.Value = 1

        ' Minimum and Maximum are set before Value because NumericUpDown throws
        ' ArgumentOutOfRangeException for a value outside its range. Zero then sits inside 0 to
        ' 1000000.
        nud_KLewa.Minimum = 0
        nud_KGora.Minimum = 0
        nud_KLewa.Maximum = 1000000
        nud_KGora.Maximum = 1000000
        nud_KLewa.Value = 0
        nud_KGora.Value = 0

        ' Every viewer toolbar toggle starts unchecked, so no zoom or view mode appears selected.
        btn_ViewerSzerokosc.Checked = False
        btn_ViewerFit.Checked = False
        btn_ViewerWysokosc.Checked = False
        btn_Zoom100.Checked = False
        btn_WorkMode.Checked = False
        btn_Lupka.Checked = False
        btn_ZoomPlus30.Checked = False
        btn_ZoomMinus30.Checked = False
        btn_PaskiPrzewijania.Checked = False

        ' Both eye-layout panels follow the draw-eyes switch together.
        tlp.Enabled = sb_RysujOczka.Value
        tlp_PolozenieOczek.Enabled = sb_RysujOczka.Value

        GP_Viewer.Text = StringTable.StringTable.LookupString(64288)

        ' Repaints once after all of the changes above.
        Refresh()
    End Sub
End Class
End Namespace
