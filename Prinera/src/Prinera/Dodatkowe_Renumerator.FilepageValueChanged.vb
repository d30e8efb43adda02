' Keeps the renumbering form's editing controls in step with the page number being edited, and
' draws an optional millimetre grid for the preview. The page handler works out the page's parity,
' colours the page box and panels green for even pages or dark red for odd ones, and picks slot 2
' or 1 of the shared per-parity settings arrays. It then loads the frame (RT) and bar (PM)
' position, size, colour, font, alignment and phrase controls from that slot. Once every control
' is set, it turns the preview back on and redraws it if a source file is loaded.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Text
Imports DevComponents.DotNetBar
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Dodatkowe_Renumerator
    Inherits Office2007Form

#Region "Deklaracje"

    'Tablice z ustawieniami

    'Przypisani panelu filepage

    'Zdefiniowanie tablic dla : PM, RT

#Region "Renum_Tablice"

#End Region

#End Region

#Region "Zmiana edytowanej strony"

    ''' <summary>
    ''' Runs when the page number changes and when either even-page symmetry switch is toggled, so
    ''' switching symmetry also refreshes which parameter tables are enabled.
    ''' </summary>
    Private Sub FilepageValueChanged(d As Object, e As EventArgs) _
        Handles nud_Filepage.ValueChanged, SB_RTna_parzystej_symetrycznie.ValueChanged, SB_PMna_parzystej_symetrycznie.ValueChanged

        'Na czas podmiany ustawień z tablic podgląd jest wyłączony
        IsPreviewEnabled = False

        ' White text stays readable on both the green and the dark red backgrounds set below.
        nud_Filepage.ForeColor = System.Drawing.Color.White

        'Kolor paneli
        If (nud_Filepage.Value Mod 2 = 0) Then
            nud_Filepage.BackColor = System.Drawing.Color.Green

            'Kolor paneli
            'PM
            If EP_PM.Expanded = True Then
                ' Only an expanded panel's body takes the parity colour. A collapsed panel goes
                ' back to its own title colours.
                EP_PM.Style.BackColor1.Color = System.Drawing.Color.Green : EP_PM.Style.BackColor2.Color = System.Drawing.Color.Green
            Else
                EP_PM.Style.BackColor1.Color = EP_PM.TitleStyle.BackColor1.Color
                EP_PM.Style.BackColor2.Color = EP_PM.TitleStyle.BackColor2.Color
            End If
            'RT
            If EP_RT.Expanded = True Then
                EP_RT.Style.BackColor1.Color = System.Drawing.Color.Green : EP_RT.Style.BackColor2.Color = System.Drawing.Color.Green
            Else
                EP_RT.Style.BackColor1.Color = EP_RT.TitleStyle.BackColor1.Color
                EP_RT.Style.BackColor2.Color = EP_RT.TitleStyle.BackColor2.Color
            End If

            'Parametry RamkiTekstowej
            If SB_RTna_parzystej_symetrycznie.Value = True Then
                ' With symmetry switched on, the even page's text frame parameters can't be edited
                ' here. Odd pages always re-enable both tables, further below.
                tlp_RamkaTekstowa.Enabled = False
            Else
                tlp_RamkaTekstowa.Enabled = True
            End If
            'Parametry Paska
            If SB_PMna_parzystej_symetrycznie.Value = True Then
                tlp_RamkaPaska.Enabled = False
            Else
                tlp_RamkaPaska.Enabled = True
            End If

            'Parzysta strona
            _rtIndex = 2
            _pmIndex = 2

        Else
            'Kolor paneli
            nud_Filepage.BackColor = System.Drawing.Color.DarkRed

            'Kolor paneli
            'PM
            If EP_PM.Expanded = True Then
                EP_PM.Style.BackColor1.Color = System.Drawing.Color.DarkRed : EP_PM.Style.BackColor2.Color = System.Drawing.Color.DarkRed
            Else
                EP_PM.Style.BackColor1.Color = EP_PM.TitleStyle.BackColor1.Color
                EP_PM.Style.BackColor2.Color = EP_PM.TitleStyle.BackColor2.Color
            End If
            'RT
            If EP_RT.Expanded = True Then
                EP_RT.Style.BackColor1.Color = System.Drawing.Color.DarkRed : EP_RT.Style.BackColor2.Color = System.Drawing.Color.DarkRed
            Else
                EP_RT.Style.BackColor1.Color = EP_RT.TitleStyle.BackColor1.Color
                EP_RT.Style.BackColor2.Color = EP_RT.TitleStyle.BackColor2.Color
            End If

            tlp_RamkaTekstowa.Enabled = True
            tlp_RamkaPaska.Enabled = True

            'Nieparzysta strona
            _rtIndex = 1
            _pmIndex = 1

        End If

        'Przypisanie wartości z tablic do PM
        Try
            ' Unlike the other arrays, these two are indexed by the page number itself, not by
            ' parity. If the lookup throws, for example on a page past the end of an array, the
            ' exception is swallowed. Both switches then keep their previous values.
            SB_tabPM.Value = PageRectangleEnabled(nud_Filepage.Value)
            SB_tabRT.Value = LabelEnabledPages(nud_Filepage.Value)
        Catch ex As Exception

        End Try

        RtXNumeric.Value = _rtX(_rtIndex)
        RtYNumeric.Value = _rtY(_rtIndex)

        RtXNumeric.Value = _rtX(_rtIndex)
        Nud_RTSzer.Value = _rtWidth(_rtIndex)
        RtHeightNumeric.Value = _rtHeight(_rtIndex)

        ' The draw-frame switch reads AltSectionEnabled by parity slot, while the draw-bar switch
        ' reads RectangleEnabled.
        SB_RysujRamke.Value = AltSectionEnabled(_rtIndex)

        'PM
        Nud_PMX.Value = _pmX(_pmIndex)
        Nud_PMY.Value = _pmY(_pmIndex)

        Nud_PMX.Value = _pmX(_pmIndex)
        Nud_PMSzer.Value = _pmWidth(_pmIndex)
        Nud_PMWys.Value = _pmHeight(_pmIndex)

        SB_RysujPasek.Value = RectangleEnabled(_pmIndex)

        ' The bar colour caption lists the four CMYK values in cyan, magenta, yellow, black order.
        ' For a named colour it shows the name and its tint percentage from SpotTints instead.
        If _pmIsNamedColor(_pmIndex) = False Then
            ButtonX_KolorPM.Text = My.Resources.ResourceStrings.txtKolor & " CMYK: " & (_pmCyan(_pmIndex)) & ", " & (_pmMagenta(_pmIndex)) & ", " & (_pmYellow(_pmIndex)) & ", " & (_pmBlack(_pmIndex))
        End If
        If _pmIsNamedColor(_pmIndex) = True Then
            ButtonX_KolorPM.Text = My.Resources.ResourceStrings.txtKolor & " (" & _pmColorNames(_pmIndex) & ", " & My.Resources.ResourceStrings.txtOdcien & " (" & (SpotTints(_pmIndex)) & "%))"
        End If

        'RT
        If _rtIsNamedColor(_rtIndex) = False Then
            ButtonX_KolorRT.Text = My.Resources.ResourceStrings.txtKolor & " CMYK: " & (_rtCyan(_rtIndex)) & ", " & (_rtMagenta(_rtIndex)) & ", " & (_rtYellow(_rtIndex)) & ", " & (_rtBlack(_rtIndex))
        End If
        If _rtIsNamedColor(_rtIndex) = True Then
            ' The frame's named-colour tint comes from AltSpotTints, not SpotTints.
            ButtonX_KolorRT.Text = My.Resources.ResourceStrings.txtKolor & " (" & _rtColorNames(_rtIndex) & ", " & My.Resources.ResourceStrings.txtOdcien & " (" & (AltSpotTints(_rtIndex)) & "%))"
        End If

        'RT

        Try
            ' Font and alignment share one Try block, so if the font lookup fails, the alignment
            ' is not loaded either. The alignment value is cast straight to a combo index, so the
            ' combo's item order must match the enum's values.
            Cb_NameFont.Text = _fonts(_rtIndex).Name
            CBox_Wyrownanie.SelectedIndex = CInt(_textAlignments(_rtIndex))
        Catch ex As Exception

        End Try

        Tb_FrazaPrzed.Text = _phrasesBefore(_rtIndex)
        Tb_FrazaPo.Text = _phrasesAfter(_rtIndex)

        ' Turned back on only after every control is filled, just before the redraw.
        IsPreviewEnabled = True

        'Jeżeli jest załadowany podgląd
        If SourceFilePath <> "" Then
            ' A non-empty SourceFilePath means a preview is loaded. The slider follows the edited
            ' page before the redraw.
            Slider_NrPage.Value = nud_Filepage.Value
            Narysuj_podglad()
        End If

    End Sub

#End Region

#Region "Siatka milimetrowa"

    ''' <summary>
    ''' Draws a millimetre grid over an H_strony by V_strony page given in points. It uses
    ''' ImpositionState.OutputPageCount as the loop counter, so that value is overwritten. For
    ''' example, with V_strony = 842 (297 mm) it is left at 300.
    ''' </summary>
    Public Sub Rysuj_Siatke_mm(MyPage As Page, H_strony As Single, V_strony As Single)

        ' The grid colour is 30% black with no cyan, magenta or yellow.
        Dim Kolor0_25 As New CmykColor(0.0, 0.0, 0.0, 0.3F)

        ' Three passes are laid over each other: every unit at 0.1 width, every 5 at 0.3, and
        ' every 10 at 0.6. For a width of 210 mm this gives 211, 43 and 22 vertical lines, so every
        ' tenth line is drawn three times.
        For ImpositionState.OutputPageCount = 0 To H_strony / SettingsExporter.UnitScale
            ' Each vertical line runs the full page height from y = 0 to V_strony, at x = counter
            ' × UnitScale.
            MyPage.Elements.Add(New Line(ImpositionState.OutputPageCount * SettingsExporter.UnitScale, (0 * SettingsExporter.UnitScale), ImpositionState.OutputPageCount * SettingsExporter.UnitScale, V_strony, 0.1F, Kolor0_25))
        Next

        ' The second pass marks every fifth unit at a medium width.
        For ImpositionState.OutputPageCount = 0 To H_strony / SettingsExporter.UnitScale Step 5
            MyPage.Elements.Add(New Line(ImpositionState.OutputPageCount * SettingsExporter.UnitScale, (0 * SettingsExporter.UnitScale), ImpositionState.OutputPageCount * SettingsExporter.UnitScale, V_strony, 0.3F, Kolor0_25))
        Next

        ' The third pass marks every tenth unit at the heaviest width.
        For ImpositionState.OutputPageCount = 0 To H_strony / SettingsExporter.UnitScale Step 10
            MyPage.Elements.Add(New Line(ImpositionState.OutputPageCount * SettingsExporter.UnitScale, (0 * SettingsExporter.UnitScale), ImpositionState.OutputPageCount * SettingsExporter.UnitScale, V_strony, 0.6F, Kolor0_25))
        Next

        ' Horizontal lines span the full page width at y = counter × UnitScale. The loop stops at
        ' the last whole unit inside V_strony.
        For ImpositionState.OutputPageCount = 0 To (V_strony + (0)) / SettingsExporter.UnitScale Step 1
            MyPage.Elements.Add(New Line((0 * SettingsExporter.UnitScale), ImpositionState.OutputPageCount * SettingsExporter.UnitScale, H_strony, ImpositionState.OutputPageCount * SettingsExporter.UnitScale, 0.1F, Kolor0_25))
        Next

        For ImpositionState.OutputPageCount = 0 To (V_strony + (0)) / SettingsExporter.UnitScale Step 5
            ' These are the medium-width horizontal lines, drawn every fifth unit.
            MyPage.Elements.Add(New Line((0 * SettingsExporter.UnitScale), ImpositionState.OutputPageCount * SettingsExporter.UnitScale, H_strony, ImpositionState.OutputPageCount * SettingsExporter.UnitScale, 0.3F, Kolor0_25))
        Next

        For ImpositionState.OutputPageCount = 0 To (V_strony + (0)) / SettingsExporter.UnitScale Step 10
            ' These are the heaviest horizontal lines, drawn every tenth unit. This pass runs
            ' last, so it sets the counter's final value.
            MyPage.Elements.Add(New Line((0 * SettingsExporter.UnitScale), ImpositionState.OutputPageCount * SettingsExporter.UnitScale, H_strony, ImpositionState.OutputPageCount * SettingsExporter.UnitScale, 0.6F, Kolor0_25))
        Next

    End Sub

#End Region

End Class
End Namespace
