' Lets the user pick colours for four separate line and text roles on the options form, and keeps
' the main form's CTP preview in step with option changes. Each Choose handler copies its role's
' C, M, Y, K percentages, spot flag, ink name and tint into ImpositionState and shows the shared
' Form_Kolor dialog. On OK it copies them back and rebuilds that role's DynamicPDF colour in its
' K_sum field. Named spot inks other than Registration also get their CMYK recipe written into
' SettingsExporter.FontCache under the ink name. Colour picks, position values and several
' switches all end in Form_Glowna.Rysuj_ctp(False), some only when the matching tab and preview
' toggle are active.
Imports DevComponents.Editors.IntegerInput

Imports System
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Imports System.IO.Compression
Imports System.Management
Imports System.Math

Imports System.Threading.Thread

Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_Opcje
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Handles the button for the sum_n line colour. The three handlers below repeat these steps
    ''' exactly with their own field sets, so a change to the flow must be made in all four.
    ''' </summary>
    Private Sub ChooseColorN(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_KolorNettoLine.Click

        ' The colour reaches Form_Kolor through shared ImpositionState fields. CyanPercent carries
        ' C, MagentaPercent carries M, YellowPercent carries Y and BlackPercent carries K. IsSpotColor carries
        ' the spot flag, SpotColorName the ink name and ColorTint the tint. They are loaded before
        ' ShowDialog and read back only on OK. On Cancel they keep this line's values while
        ' sum_n_* stay unchanged.
        ImpositionState.CyanPercent = sum_n_C
        ImpositionState.MagentaPercent = sum_n_M
        ImpositionState.YellowPercent = sum_n_Y
        ImpositionState.BlackPercent = sum_n_K
        ImpositionState.IsSpotColor = sum_n_Spot
        ImpositionState.SpotColorName = sum_n_Name
        ImpositionState.SpotTint = sum_n_Tinta

        ' ShowDialog blocks until the dialog closes, so the read-back below sees whatever
        ' Form_Kolor left in ImpositionState. The outcome is read from the form's DialogResult
        ' property, not from the call's return value.
        Form_Kolor.ShowDialog()
        If Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then

            sum_n_C = ImpositionState.CyanPercent
            sum_n_M = ImpositionState.MagentaPercent
            sum_n_Y = ImpositionState.YellowPercent
            sum_n_K = ImpositionState.BlackPercent
            sum_n_Spot = ImpositionState.IsSpotColor
            sum_n_Name = ImpositionState.SpotColorName
            sum_n_Tinta = ImpositionState.SpotTint

            ' The percentages are scaled to fractions by dividing by 100, and VB's / is
            ' floating-point division. So C = 40 becomes 0.4, not an integer 0. The flag is
            ' Boolean, so exactly one of the two branches below runs.
            If sum_n_Spot = False Then
                K_sum_n = New ceTe.DynamicPDF.CmykColor(sum_n_C / 100, sum_n_M / 100, sum_n_Y / 100, sum_n_K / 100)
            End If
            ' For a spot colour, the CMYK fractions and the ink name build a SpotColorInk, and the
            ' tint is applied as a fraction of it. A tint of 50 gives SpotColor(0.5, ink).
            If sum_n_Spot = True Then
                Dim K_CMYK As New ceTe.DynamicPDF.CmykColor(sum_n_C / 100, sum_n_M / 100, sum_n_Y / 100, sum_n_K / 100)
                Dim K_spot As New ceTe.DynamicPDF.SpotColorInk(sum_n_Name, K_CMYK)
                K_sum_n = New ceTe.DynamicPDF.SpotColor((sum_n_Tinta / 100), K_spot)

                ' When the name equals "Registration", the ink built above is set aside and
                ' ImpositionState.CutMarkInk is used with the same tint. The chosen C, M, Y, K
                ' then survive only in sum_n and do not shape K_sum_n.
                If sum_n_Name = "Registration" Then
                    K_sum_n = New ceTe.DynamicPDF.SpotColor((sum_n_Tinta / 100), ImpositionState.CutMarkInk)
                End If

                ' Only named inks other than Registration are recorded. The entry under the ink
                ' name is removed and added again, so it holds the latest values as one
                ' comma-joined string. C 0, M 100, Y 0, K 20 are stored as "0,100,0,20".
                If sum_n_Name <> "Registration" Then
                    SettingsExporter.FontCache.Remove(sum_n_Name)
                    SettingsExporter.FontCache.Add(sum_n_Name, sum_n_C & "," & sum_n_M & "," & sum_n_Y & "," & sum_n_K)
                End If
            End If

            ' VB's And evaluates both sides, so the toggle is read even when the tab does not
            ' match. ActiveSourceTab can equal at most one of the two names, so at most one of
            ' these two checks redraws.
            If SettingsExporter.ActiveSourceTab = "Znaczniki" And Form_Glowna.btn_PreviewTrueM.Checked = True Then
                Form_Glowna.Rysuj_ctp(False)
            End If

            If SettingsExporter.ActiveSourceTab = "Ramki" And Form_Glowna.btn_PreviewTrueI.Checked = True Then
                Form_Glowna.Rysuj_ctp(False)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Same flow as ChooseColorN for the sum_m fields. The built colour goes into K_sum_m.
    ''' </summary>
    Private Sub ChooseColorM(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_KolorMargLine.Click

        ImpositionState.CyanPercent = sum_m_C
        ImpositionState.MagentaPercent = sum_m_M
        ImpositionState.YellowPercent = sum_m_Y
        ImpositionState.BlackPercent = sum_m_K
        ImpositionState.IsSpotColor = sum_m_Spot
        ImpositionState.SpotColorName = sum_m_Name
        ImpositionState.SpotTint = sum_m_Tinta

        Form_Kolor.ShowDialog()
        If Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then

            sum_m_C = ImpositionState.CyanPercent
            sum_m_M = ImpositionState.MagentaPercent
            sum_m_Y = ImpositionState.YellowPercent
            sum_m_K = ImpositionState.BlackPercent
            sum_m_Spot = ImpositionState.IsSpotColor
            sum_m_Name = ImpositionState.SpotColorName
            sum_m_Tinta = ImpositionState.SpotTint

            If sum_m_Spot = False Then
                K_sum_m = New ceTe.DynamicPDF.CmykColor(sum_m_C / 100, sum_m_M / 100, sum_m_Y / 100, sum_m_K / 100)
            End If
            If sum_m_Spot = True Then
                Dim K_CMYK As New ceTe.DynamicPDF.CmykColor(sum_m_C / 100, sum_m_M / 100, sum_m_Y / 100, sum_m_K / 100)
                Dim K_spot As New ceTe.DynamicPDF.SpotColorInk(sum_m_Name, K_CMYK)
                K_sum_m = New ceTe.DynamicPDF.SpotColor((sum_m_Tinta / 100), K_spot)

                ' As in ChooseColorN, a Registration choice takes CutMarkInk and skips the
                ' FontCache update, because the next test is the exact negation of this one.
                If sum_m_Name = "Registration" Then
                    K_sum_m = New ceTe.DynamicPDF.SpotColor((sum_m_Tinta / 100), ImpositionState.CutMarkInk)
                End If

                If sum_m_Name <> "Registration" Then
                    SettingsExporter.FontCache.Remove(sum_m_Name)
                    SettingsExporter.FontCache.Add(sum_m_Name, sum_m_C & "," & sum_m_M & "," & sum_m_Y & "," & sum_m_K)
                End If
            End If

            ' The redraw sits inside the OK branch, so a cancelled pick leaves the preview as it
            ' was.
            If SettingsExporter.ActiveSourceTab = "Znaczniki" And Form_Glowna.btn_PreviewTrueM.Checked = True Then
                Form_Glowna.Rysuj_ctp(False)
            End If

            If SettingsExporter.ActiveSourceTab = "Ramki" And Form_Glowna.btn_PreviewTrueI.Checked = True Then
                Form_Glowna.Rysuj_ctp(False)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Same flow for the text colour. Assigning through Me.K_sum_txt reaches the same kind of form
    ''' field that the other handlers assign without the qualifier.
    ''' </summary>
    Private Sub ChooseColorTxt(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_KolorTekst.Click

        ImpositionState.CyanPercent = sum_txt_C
        ImpositionState.MagentaPercent = sum_txt_M
        ImpositionState.YellowPercent = sum_txt_Y
        ImpositionState.BlackPercent = sum_txt_K
        ImpositionState.IsSpotColor = sum_txt_Spot
        ImpositionState.SpotColorName = sum_txt_Name
        ImpositionState.SpotTint = sum_txt_Tinta

        Form_Kolor.ShowDialog()
        If Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then

            sum_txt_C = ImpositionState.CyanPercent
            sum_txt_M = ImpositionState.MagentaPercent
            sum_txt_Y = ImpositionState.YellowPercent
            sum_txt_K = ImpositionState.BlackPercent
            sum_txt_Spot = ImpositionState.IsSpotColor
            sum_txt_Name = ImpositionState.SpotColorName
            sum_txt_Tinta = ImpositionState.SpotTint

            If sum_txt_Spot = False Then
                ' The CMYK fractions here use the same divide-by-100 scaling as the other roles. K
                ' 100 becomes 1.0.
                Me.K_sum_txt = New ceTe.DynamicPDF.CmykColor(sum_txt_C / 100, sum_txt_M / 100, sum_txt_Y / 100, sum_txt_K / 100)
            End If
            If sum_txt_Spot = True Then
                Dim K_CMYK As New ceTe.DynamicPDF.CmykColor(sum_txt_C / 100, sum_txt_M / 100, sum_txt_Y / 100, sum_txt_K / 100)
                Dim K_spot As New ceTe.DynamicPDF.SpotColorInk(sum_txt_Name, K_CMYK)
                Me.K_sum_txt = New ceTe.DynamicPDF.SpotColor((sum_txt_Tinta / 100), K_spot)

                If sum_txt_Name = "Registration" Then
                    Me.K_sum_txt = New ceTe.DynamicPDF.SpotColor((sum_txt_Tinta / 100), ImpositionState.CutMarkInk)
                End If

                ' All four handlers write to the one FontCache keyed by ink name. Choosing a spot
                ' name here overwrites any recipe stored for that name by another role.
                If sum_txt_Name <> "Registration" Then
                    SettingsExporter.FontCache.Remove(sum_txt_Name)
                    SettingsExporter.FontCache.Add(sum_txt_Name, sum_txt_C & "," & sum_txt_M & "," & sum_txt_Y & "," & sum_txt_K)
                End If
            End If

            If SettingsExporter.ActiveSourceTab = "Znaczniki" And Form_Glowna.btn_PreviewTrueM.Checked = True Then
                Form_Glowna.Rysuj_ctp(False)
            End If

            If SettingsExporter.ActiveSourceTab = "Ramki" And Form_Glowna.btn_PreviewTrueI.Checked = True Then
                Form_Glowna.Rysuj_ctp(False)
            End If

        End If

    End Sub


    ''' <summary>
    ''' Contour line colour, stored in the sum_cnt fields and K_sum_cnt, following the same load,
    ''' dialog, read-back and rebuild order.
    ''' </summary>
    Private Sub ChooseColorCnt(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_KolorKonturLine.Click

        ' These fields are loaded before ShowDialog so the dialog opens on the contour's current
        ' colour rather than on the last role picked.
        ImpositionState.CyanPercent = sum_cnt_C
        ImpositionState.MagentaPercent = sum_cnt_M
        ImpositionState.YellowPercent = sum_cnt_Y
        ImpositionState.BlackPercent = sum_cnt_K
        ImpositionState.IsSpotColor = sum_cnt_Spot
        ImpositionState.SpotColorName = sum_cnt_Name
        ImpositionState.SpotTint = sum_cnt_Tinta

        Form_Kolor.ShowDialog()
        If Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then

            sum_cnt_C = ImpositionState.CyanPercent
            sum_cnt_M = ImpositionState.MagentaPercent
            sum_cnt_Y = ImpositionState.YellowPercent
            sum_cnt_K = ImpositionState.BlackPercent
            sum_cnt_Spot = ImpositionState.IsSpotColor
            sum_cnt_Name = ImpositionState.SpotColorName
            sum_cnt_Tinta = ImpositionState.SpotTint

            If sum_cnt_Spot = False Then
                K_sum_cnt = New ceTe.DynamicPDF.CmykColor(sum_cnt_C / 100, sum_cnt_M / 100, sum_cnt_Y / 100, sum_cnt_K / 100)
            End If
            If sum_cnt_Spot = True Then
                Dim K_CMYK As New ceTe.DynamicPDF.CmykColor(sum_cnt_C / 100, sum_cnt_M / 100, sum_cnt_Y / 100, sum_cnt_K / 100)
                Dim K_spot As New ceTe.DynamicPDF.SpotColorInk(sum_cnt_Name, K_CMYK)
                ' The tint is divided by 100 like the CMYK values. A tint of 100 gives
                ' SpotColor(1.0, ink).
                K_sum_cnt = New ceTe.DynamicPDF.SpotColor((sum_cnt_Tinta / 100), K_spot)

                If sum_cnt_Name = "Registration" Then
                    K_sum_cnt = New ceTe.DynamicPDF.SpotColor((sum_cnt_Tinta / 100), ImpositionState.CutMarkInk)
                End If

                If sum_cnt_Name <> "Registration" Then
                    SettingsExporter.FontCache.Remove(sum_cnt_Name)
                    SettingsExporter.FontCache.Add(sum_cnt_Name, sum_cnt_C & "," & sum_cnt_M & "," & sum_cnt_Y & "," & sum_cnt_K)
                End If
            End If

            ' These two tab checks are the same rule used by the position and frame-name handlers
            ' below.
            If SettingsExporter.ActiveSourceTab = "Znaczniki" And Form_Glowna.btn_PreviewTrueM.Checked = True Then
                Form_Glowna.Rysuj_ctp(False)
            End If

            If SettingsExporter.ActiveSourceTab = "Ramki" And Form_Glowna.btn_PreviewTrueI.Checked = True Then
                Form_Glowna.Rysuj_ctp(False)
            End If

        End If

    End Sub

    ''' <summary>
    ''' One handler serves three position controls, so any of their value changes triggers the same
    ''' conditional redraw as a colour pick.
    ''' </summary>
    Private Sub RefreshPreviewOnPositionChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_PolozenieNumeru.ValueChanged, NUD_PolozenieRamki.ValueChanged, NUD_PolozenieKodu.ValueChanged

        ' With tab "Znaczniki" and btn_PreviewTrueM checked, the preview is redrawn. With tab
        ' "Ramki", btn_PreviewTrueI must be checked instead. Any other tab value redraws nothing.
        If SettingsExporter.ActiveSourceTab = "Znaczniki" And Form_Glowna.btn_PreviewTrueM.Checked = True Then
            Form_Glowna.Rysuj_ctp(False)
        End If

        If SettingsExporter.ActiveSourceTab = "Ramki" And Form_Glowna.btn_PreviewTrueI.Checked = True Then
            Form_Glowna.Rysuj_ctp(False)
        End If

    End Sub

    ''' <summary>
    ''' Uses the same tab and toggle rule as RefreshPreviewOnPositionChange.
    ''' </summary>
    Private Sub RefreshPreviewOnFrameNameToggle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SB_RysujRamkeZNazwa.ValueChanged

        If SettingsExporter.ActiveSourceTab = "Znaczniki" And Form_Glowna.btn_PreviewTrueM.Checked = True Then
            Form_Glowna.Rysuj_ctp(False)
        End If

        If SettingsExporter.ActiveSourceTab = "Ramki" And Form_Glowna.btn_PreviewTrueI.Checked = True Then
            Form_Glowna.Rysuj_ctp(False)
        End If

    End Sub

    ''' <summary>
    ''' Unlike the handlers above, these four switch handlers redraw on every change without
    ''' checking ActiveSourceTab or either preview toggle. The preview refreshes even when its
    ''' toggle is off.
    ''' </summary>
    Private Sub RedrawCtpPreviewFirst(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SB_OznaczenieSzerokosciArkuszaZMB.ValueChanged

        Form_Glowna.Rysuj_ctp(False)

    End Sub

    ''' <summary>
    ''' Same unconditional redraw, differing from the one above only in the control it listens to.
    ''' </summary>
    Private Sub RedrawCtpPreviewSecond(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SB_UmiescMakiety.ValueChanged

        Form_Glowna.Rysuj_ctp(False)

    End Sub

    Private Sub RedrawCtpPreviewThird(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SB_PaskiDensytometryczneNad.ValueChanged

        Form_Glowna.Rysuj_ctp(False)

    End Sub

    ''' <summary>
    ''' Each change of this switch redraws at once, so repeated toggles mean repeated full redraws.
    ''' </summary>
    Private Sub RedrawCtpPreviewFourth(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SB_Wierszami.ValueChanged

        Form_Glowna.Rysuj_ctp(False)

    End Sub

End Class
End Namespace
