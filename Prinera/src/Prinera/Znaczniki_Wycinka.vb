' A dialog for cut-mark options: the mark colour, the vertical and horizontal cut positions and
' several mark switches, where most changes call Form_Glowna.Rysuj_ctp to redraw the preview.
' SettingsExporter loads the "Rysuj_Znaczniki_Wycinki" settings both on Load and on closing. It
' saves the set named by My.Settings.Zestaw from OK, the defaults button and the auto buttons.
' Shared state sits in ImpositionState: the mark colour travels through its colour fields to
' Form_Kolor and back, and the vertical value is copied into MarkLineWidth. The save buttons set
' ClosedBySave before Close, which changes what the closing handler does.
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Public Class Znaczniki_Wycinka

#Region "---ZMIENNE---"
    ''' <summary>
    ''' Current mark colour: when zwSpot is False the four CMYK percentages apply; when True the
    ''' spot name and tint are shown, while the CMYK values still become the alternate colour of the
    ''' spot ink.
    ''' </summary>
    Public zwSpot As Boolean
    Public zwSpotName As String
    Public zwSpotTinta As Byte
    Public zwC As Integer
    Public zwM As Integer
    Public zwY As Integer
    Public zwK As Integer
    ''' <summary>
    ''' PDF colour built from the fields above; it is rebuilt only when Form_Kolor returns OK, so it
    ''' can stay Nothing until the colour button is used.
    ''' </summary>
    Public KZW As ceTe.DynamicPDF.Color = Nothing
    ''' <summary>
    ''' True only when btn_OK or btn_ZapiszDomyslne closed the form; Load resets it to False.
    ''' </summary>
    Private ClosedBySave As Boolean = False
#End Region

#Region "---AKCJE FORMY---"
    ''' <summary>
    ''' IsSplitPages is True only for the duration of the settings reload and is cleared straight
    ''' after it. The preview is redrawn only when the form was closed without saving (Cancel or the
    ''' window's close box).
    ''' </summary>
    Private Sub Znaczniki_Komunikat_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ImpositionState.IsSplitPages = True
        SettingsExporter.LoadSettings(SettingsExporter.BasePath + "Rysuj_Znaczniki_Wycinki", True)
        ImpositionState.IsSplitPages = False
        If (ClosedBySave) = False Then
            Form_Glowna.Rysuj_ctp(False)
        End If
    End Sub
    ''' <summary>
    ''' Opacity 0 hides the form while settings load, controls are enabled or disabled and the
    ''' position is set; the Shown handler makes it visible.
    ''' </summary>
    Private Sub Wycinka_Nowa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Opacity = 0

        SettingsExporter.ApplyColorScheme(Me)

        'Ustawianie wartości jak w ustawieniach
        Call SettingsExporter.LoadSettings(SettingsExporter.BasePath + "Rysuj_Znaczniki_Wycinki", True)


        ' The calibration-strip switch is usable only while printing is in progress and the
        ' vertical cut value reaches the scaled left margin rounded to 5 places, for example 12.35
        ' against 12.34567 enables it. The same test runs again in
        ' NUD_WycinkaPionowa_ValueChanged.
        If ImpositionState.MarkLineWidth >= Math.Round(ImpositionState.LeftInnerMargin * SettingsExporter.ScaleFactor, 5) And ImpositionState.IsPrintingInProgress = True Then
            sb_DodajPasekKalibracyjny.Enabled = True
        Else
            sb_DodajPasekKalibracyjny.Enabled = False
        End If


        If sb_ZnacznikPoleZadruku.Value Then
            Me.nud_WycinkaZnacznikiDlugosc.Enabled = True
        Else
            Me.nud_WycinkaZnacznikiDlugosc.Enabled = False
        End If

        If ImpositionState.IsPrintingInProgress = False Then
            sb_DodajPasekKalibracyjny.Text = My.Resources.ResourceStrings.txtDodaj_pionowy_pasek_kontrolny_brak
        Else
            ' Each margin is scaled and rounded to one decimal, so a product of 3.528 is shown as
            ' 3.5 mm.
            sb_DodajPasekKalibracyjny.Text = My.Resources.ResourceStrings.txtDodaj_pionowy_pasek_kontrolny & " - " & Math.Round(ImpositionState.LeftInnerMargin * SettingsExporter.ScaleFactor, 1) & " mm" & Math.Round(ImpositionState.RightInnerMargin * SettingsExporter.ScaleFactor, 1) & " mm"
        End If
        ' The button caption shows either the CMYK percentages or the spot name with its tint. The
        ' colour button handler repeats this after a successful pick.
        If zwSpot = False Then
            btn_KolorZnacznikaWycinki.Text = My.Resources.ResourceStrings.txtKolor & " C:" & zwC & " M:" & zwM & " Y:" & zwY & " K:" & zwK
        End If
        If zwSpot = True Then
            btn_KolorZnacznikaWycinki.Text = My.Resources.ResourceStrings.txtKolor & " " & zwSpotName & " - " & My.Resources.ResourceStrings.txtOdcien & " " & zwSpotTinta & " %"
        End If

        ' This assignment replaces the one made just above: the length field is editable only
        ' while the print-area marker switch is off, the same rule as in
        ' sb_ZnacznikPoleZadruku_ValueChanged.
        nud_WycinkaZnacznikiDlugosc.Enabled = Not sb_ZnacznikPoleZadruku.Value

        ' The vertical controls follow IsLoadComplete and the horizontal ones follow IsDirty. The
        ' checks below can then disable the auto buttons further.
        NUD_WycinkaPionowa.Enabled = SettingsExporter.IsLoadComplete
        btn_WycinkaPionowaAuto.Enabled = SettingsExporter.IsLoadComplete

        nud_WycinkaPozioma.Enabled = SettingsExporter.IsDirty
        btn_WycinkaPoziomaAuto.Enabled = SettingsExporter.IsDirty

        ' In digital mode with the paper switch off, neither auto button is usable, because
        ' neither branch of the auto handlers would run.
        If Form_Glowna.RB_TrybOffsetowy.Value = False And Form_Glowna.SB_PZ_CyfraPapier.Value = False Then 'Jeżeli jest cyfrowa
            btn_WycinkaPionowaAuto.Enabled = False
        End If
        If Form_Glowna.RB_TrybOffsetowy.Value = False And Form_Glowna.SB_PZ_CyfraPapier.Value = False Then 'Jeżeli jest cyfrowa
            btn_WycinkaPoziomaAuto.Enabled = False
        End If
        ' In offset mode, horizontal auto stays enabled only when the centring checkbox is both
        ' checked and enabled.
        If Form_Glowna.RB_TrybOffsetowy.Value = True Then 'Jeżeli jest offsetowa sprawdz czy pkt centralny jest centrowany
            If Form_Glowna.ChB_CentrujOsPozioma_I.Value = False Then
                btn_WycinkaPoziomaAuto.Enabled = False
            End If
            If Form_Glowna.ChB_CentrujOsPozioma_I.Value = True And Form_Glowna.ChB_CentrujOsPozioma_I.Enabled = False Then
                btn_WycinkaPoziomaAuto.Enabled = False
            End If
        End If

        'Rozwiedlnienie odwiesenia Wycinki Marki
        Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = sb_WYCINKA.Value
        TableCutOptions.Enabled = sb_WYCINKA.Value
        TableMarkers.Enabled = sb_WYCINKA.Value

        'Setting form location
        Me.Location = New Point(Form_Glowna.Location.X + Form_Glowna.Width - Me.Width - 68, Form_Glowna.Location.Y + (Form_Glowna.Height - Me.Height) / 2)
        ' The form is placed 68 pixels inside the right edge of the main form and centred
        ' vertically on it. For example, a main form at Y 100 and 800 high with this form 400 high
        ' gives Y 300.
        ClosedBySave = False
        SettingsExporter.RecalculatePrintArea()
    End Sub
    ''' <summary>
    ''' Shows the form once loading has finished and puts the focus on the vertical cut value.
    ''' </summary>
    Private Sub Wycinka_Nowa_Shown(d As Object, e As EventArgs) Handles MyBase.Shown

        Me.Opacity = 100

        NUD_WycinkaPionowa.Focus()

    End Sub
#End Region

#Region "PODORNE OKNA"

    ''' <summary>
    ''' Form_Kolor gets and returns the colour through ImpositionState fields: CyanPercent holds cyan,
    ''' MagentaPercent magenta, YellowPercent yellow, BlackPercent black, IsSpotColor the spot flag, SpotColorName
    ''' the ink name and ColorTint the tint. Whatever those fields held before is overwritten here.
    ''' </summary>
    Private Sub btn_KolorZnacznikaWycinki_Click(sender As Object, e As EventArgs) Handles btn_KolorZnacznikaWycinki.Click
        ImpositionState.CyanPercent = zwC
        ImpositionState.MagentaPercent = zwM
        ImpositionState.YellowPercent = zwY
        ImpositionState.BlackPercent = zwK
        ImpositionState.IsSpotColor = zwSpot
        ImpositionState.SpotColorName = zwSpotName
        ImpositionState.SpotTint = zwSpotTinta
        ' The modal dialog reads and writes the ImpositionState colour fields set just above.
        ' Cancel leaves this form's fields unchanged, but ImpositionState keeps the values copied
        ' in.
        Form_Kolor.ShowDialog()
        If Form_Kolor.DialogResult = DialogResult.OK Then
            zwC = ImpositionState.CyanPercent
            zwM = ImpositionState.MagentaPercent
            zwY = ImpositionState.YellowPercent
            zwK = ImpositionState.BlackPercent

            zwSpot = ImpositionState.IsSpotColor
            zwSpotName = ImpositionState.SpotColorName
            zwSpotTinta = ImpositionState.SpotTint

            If zwSpot = False Then
                btn_KolorZnacznikaWycinki.Text = My.Resources.ResourceStrings.txtKolor & " C:" & zwC & " M:" & zwM & " Y:" & zwY & " K:" & zwK
            End If
            If zwSpot = True Then
                btn_KolorZnacznikaWycinki.Text = My.Resources.ResourceStrings.txtKolor & " " & zwSpotName & " - " & My.Resources.ResourceStrings.txtOdcien & " " & zwSpotTinta & " %"
            End If

            If zwSpot = False Then
                ' Percentages become fractions for DynamicPDF, so 50 becomes 0.5.
                KZW = New ceTe.DynamicPDF.CmykColor(zwC / 100, zwM / 100, zwY / 100, zwK / 100)
            End If
            If zwSpot = True Then
                ' The spot ink uses the CMYK values as its alternate colour, and a tint of 80
                ' becomes 0.8.
                Dim CMYK As New ceTe.DynamicPDF.CmykColor(zwC / 100, zwM / 100, zwY / 100, zwK / 100)
                Dim Spot As New ceTe.DynamicPDF.SpotColorInk(zwSpotName, CMYK)
                KZW = New ceTe.DynamicPDF.SpotColor(zwSpotTinta / 100, Spot)
                ' This one spot name uses the shared CutMarkInk in place of an ink built from the
                ' CMYK values.
                If zwSpotName = "CutContourWhiteOVER" Then
                    KZW = New ceTe.DynamicPDF.SpotColor(zwSpotTinta / 100, ImpositionState.CutMarkInk)
                End If
                If zwSpotName <> "CutContourWhiteOVER" Then
                    ' Remove comes before Add so any existing entry for the spot name is replaced
                    ' with the "C,M,Y,K" string, e.g. "0,100,0,0".
                    SettingsExporter.FontCache.Remove(zwSpotName)
                    SettingsExporter.FontCache.Add(zwSpotName, zwC & "," & zwM & "," & zwY & "," & zwK)
                End If
            End If

            Form_Glowna.Rysuj_ctp(False)
        End If
    End Sub

    ''' <summary>
    ''' Saves with the False flag and marks the close as saved, so the closing handler skips its
    ''' redraw.
    ''' </summary>
    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        SettingsExporter.SaveSettings(My.Settings.Zestaw, False) ' False żeby nie zapisywał textboxa

        ClosedBySave = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Closes without setting ClosedBySave, so the closing handler reloads settings and redraws the
    ''' preview.
    ''' </summary>
    Private Sub btn_Anuluj_Click(sender As Object, e As EventArgs) Handles btn_Anuluj.Click
        Me.Close()
    End Sub

#End Region

#Region "GŁÓWNE"
    Private Sub sb_ZnacznikPoleZadruku_ValueChanged(sender As Object, e As EventArgs) Handles sb_ZnacznikPoleZadruku.ValueChanged
        Me.nud_WycinkaZnacznikiDlugosc.Enabled = Not sb_ZnacznikPoleZadruku.Value
        Form_Glowna.Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' The tables and the main form's toggle follow this switch. The enabled-state rules from Load
    ''' are applied again after RecalculatePrintArea, and both the preview and this form are then
    ''' redrawn.
    ''' </summary>
    Private Sub sb_WYCINKA_ValueChanged(sender As Object, e As EventArgs) Handles sb_WYCINKA.ValueChanged

        Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = sb_WYCINKA.Value
        TableCutOptions.Enabled = sb_WYCINKA.Value
        TableMarkers.Enabled = sb_WYCINKA.Value
        Call SettingsExporter.RecalculatePrintArea()

        NUD_WycinkaPionowa.Enabled = SettingsExporter.IsLoadComplete
        btn_WycinkaPionowaAuto.Enabled = SettingsExporter.IsLoadComplete

        nud_WycinkaPozioma.Enabled = SettingsExporter.IsDirty
        btn_WycinkaPoziomaAuto.Enabled = SettingsExporter.IsDirty

        If Form_Glowna.RB_TrybOffsetowy.Value = False And Form_Glowna.SB_PZ_CyfraPapier.Value = False Then 'Jeżeli jest cyfrowa
            btn_WycinkaPionowaAuto.Enabled = False
        End If
        If Form_Glowna.RB_TrybOffsetowy.Value = False And Form_Glowna.SB_PZ_CyfraPapier.Value = False Then 'Jeżeli jest cyfrowa
            btn_WycinkaPoziomaAuto.Enabled = False
        End If
        If Form_Glowna.RB_TrybOffsetowy.Value = True Then 'Jeżeli jest offsetowa sprawdz czy pkt centralny jest centrowany
            If Form_Glowna.ChB_CentrujOsPozioma_I.Value = False Then
                btn_WycinkaPoziomaAuto.Enabled = False
            End If
            If Form_Glowna.ChB_CentrujOsPozioma_I.Value = True And Form_Glowna.ChB_CentrujOsPozioma_I.Enabled = False Then
                btn_WycinkaPoziomaAuto.Enabled = False
            End If
        End If

        Form_Glowna.Rysuj_ctp(False)
        Me.Redraw()
    End Sub
    ''' <summary>
    ''' Saves the set twice, first with True and then with False, then closes as saved.
    ''' </summary>
    Private Sub btn_ZapiszDomyslne_Click(sender As Object, e As EventArgs) Handles btn_ZapiszDomyslne.Click

        SettingsExporter.SaveSettings(My.Settings.Zestaw, True)
        SettingsExporter.SaveSettings(My.Settings.Zestaw, False) ' False żeby nie zapisywał textboxa

        ClosedBySave = True
        Me.Close()
    End Sub

#End Region

#Region "GÓRNE"

    ''' <summary>
    ''' Both switches only trigger a preview redraw.
    ''' </summary>
    Private Sub Rysuj_ctp(sender As Object, e As EventArgs) Handles sb_ZaznaczSrodekWycinkiPionowej.ValueChanged
        Form_Glowna.Rysuj_ctp(False)
    End Sub
    Private Sub Rysuj_ctp2(sender As Object, e As EventArgs) Handles sb_DodajPasekKalibracyjny.ValueChanged
        Form_Glowna.Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' While the print area is recalculated and the preview redrawn, the control stays disabled.
    ''' Because disabling moves focus away, focus is given back only if the control held it before.
    ''' </summary>
    Private Sub NUD_WycinkaPionowa_ValueChanged(sender As Object, e As EventArgs) Handles NUD_WycinkaPionowa.ValueChanged
        Dim hadFocus As Boolean = NUD_WycinkaPionowa.ContainsFocus
        NUD_WycinkaPionowa.Enabled = False

        ' MarkLineWidth is updated first so the calibration-strip test below uses the new value.
        ImpositionState.MarkLineWidth = CSng(NUD_WycinkaPionowa.Value)

        If ImpositionState.MarkLineWidth >= Math.Round(ImpositionState.LeftInnerMargin * SettingsExporter.ScaleFactor, 5) And ImpositionState.IsPrintingInProgress = True Then
            sb_DodajPasekKalibracyjny.Enabled = True
        Else
            sb_DodajPasekKalibracyjny.Enabled = False
        End If

        If sb_ZnacznikPoleZadruku.Value Then
            nud_WycinkaZnacznikiDlugosc.Enabled = False
        Else
            nud_WycinkaZnacznikiDlugosc.Enabled = True
        End If

        If ImpositionState.IsPrintingInProgress = False Then
            sb_DodajPasekKalibracyjny.Text = My.Resources.ResourceStrings.txtDodaj_pionowy_pasek_kontrolny_brak
        Else

            sb_DodajPasekKalibracyjny.Text = My.Resources.ResourceStrings.txtDodaj_pionowy_pasek_kontrolny & " - " & Math.Round(ImpositionState.LeftInnerMargin * SettingsExporter.ScaleFactor, 1) & " mm" & Math.Round(ImpositionState.RightInnerMargin * SettingsExporter.ScaleFactor, 1) & " mm"
        End If

        Call SettingsExporter.RecalculatePrintArea()

        Form_Glowna.Rysuj_ctp(False)

        NUD_WycinkaPionowa.Enabled = True
        If hadFocus Then NUD_WycinkaPionowa.Focus()

    End Sub

    ''' <summary>
    ''' Uses the same disable, redraw and restore-focus pattern as the vertical handler, but does
    ''' not update MarkLineWidth.
    ''' </summary>
    Private Sub nud_WycinkaPozioma_ValueChanged(sender As Object, e As EventArgs) Handles nud_WycinkaPozioma.ValueChanged

        Dim hadFocus As Boolean = nud_WycinkaPozioma.ContainsFocus
        nud_WycinkaPozioma.Enabled = False

        Call SettingsExporter.RecalculatePrintArea()

        Form_Glowna.Rysuj_ctp(False)

        nud_WycinkaPozioma.Enabled = True
        If hadFocus Then nud_WycinkaPozioma.Focus()

    End Sub
    ''' <summary>
    ''' Redraw only, wrapped in the same focus-preserving disable and enable.
    ''' </summary>
    Private Sub nud_WycinkaZnacznikiGrubosc_ValueChanged(sender As Object, e As EventArgs) Handles nud_WycinkaZnacznikiGrubosc.ValueChanged
        Dim hadFocus As Boolean = nud_WycinkaZnacznikiGrubosc.ContainsFocus
        nud_WycinkaZnacznikiGrubosc.Enabled = False

        Form_Glowna.Rysuj_ctp(False)

        nud_WycinkaZnacznikiGrubosc.Enabled = True
        If hadFocus Then nud_WycinkaZnacznikiGrubosc.Focus()

    End Sub

    Private Sub nud_WycinkaZnacznikiDlugosc_ValueChanged(sender As Object, e As EventArgs) Handles nud_WycinkaZnacznikiDlugosc.ValueChanged
        Dim hadFocus As Boolean = nud_WycinkaZnacznikiDlugosc.ContainsFocus
        nud_WycinkaZnacznikiDlugosc.Enabled = False

        Form_Glowna.Rysuj_ctp(False)

        nud_WycinkaZnacznikiDlugosc.Enabled = True
        If hadFocus Then nud_WycinkaZnacznikiDlugosc.Focus()

    End Sub
    Private Sub sb_ZaznaczSrodekWycinkiPoziomej_ValueChanged(sender As Object, e As EventArgs) Handles sb_ZaznaczSrodekWycinkiPoziomej.ValueChanged

        Form_Glowna.Rysuj_ctp(False)

    End Sub
    ''' <summary>
    ''' Sets the vertical value to half the difference between the paper width and an offset that
    ''' depends on the mode. Assigning Value raises NUD_WycinkaPionowa_ValueChanged. A result
    ''' outside the control's Minimum or Maximum throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub btn_WycinkaPionowaAuto_Click(sender As Object, e As EventArgs) Handles btn_WycinkaPionowaAuto.Click

        Dim uX As Single

        If Form_Glowna.RB_TrybOffsetowy.Value = True Then 'Jeżeli jest offsetowa

            uX = SettingsExporter.OffsetX

            ' Example: a paper width of 720 and an OffsetX of 700 give (20 / 4) * 2 = 10.
            NUD_WycinkaPionowa.Value = ((Form_Glowna.NUD_RPapieru_Szer_I.Value - uX) / 4) * 2
            ImpositionState.MarkLineWidth = CSng(NUD_WycinkaPionowa.Value)

            SettingsExporter.SaveSettings(My.Settings.Zestaw, False) ' False żeby nie zapisywał textboxa

        End If


        If Form_Glowna.RB_TrybOffsetowy.Value = False AndAlso Form_Glowna.SB_PZ_CyfraPapier.Value = True Then 'jeżeli jest cyfrowa
            ' Digital offset is the print area width minus twice the left crop offset minus
            ' XPosition. For example, 310 - 10 - 280 = 20.
            uX = ImpositionState.PrintAreaWidth - (ImpositionState.CropOffsetLeft * 2) - SettingsExporter.XPosition
            ' With a digital paper width of 330 and the 20 from above, the result is (310 / 4) * 2
            ' = 155.
            NUD_WycinkaPionowa.Value = ((Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - uX) / 4) * 2
            ImpositionState.MarkLineWidth = CSng(NUD_WycinkaPionowa.Value)

            SettingsExporter.SaveSettings(My.Settings.Zestaw, False) ' False żeby nie zapisywał textboxa

        End If

    End Sub

    ''' <summary>
    ''' Works like the vertical auto button but uses heights, and does not write MarkLineWidth or
    ''' any other ImpositionState field itself.
    ''' </summary>
    Private Sub btn_WycinkaPoziomaAuto_Click(sender As Object, e As EventArgs) Handles btn_WycinkaPoziomaAuto.Click

        Dim uX As Single

        If Form_Glowna.RB_TrybOffsetowy.Value = True Then 'Jeżeli jest offsetowa

            uX = SettingsExporter.OffsetY

            nud_WycinkaPozioma.Value = ((Form_Glowna.NUD_RPapieru_Wys_I.Value - uX) / 4) * 2

            SettingsExporter.SaveSettings(My.Settings.Zestaw, False) ' False żeby nie zapisywał textboxa

        End If


        If Form_Glowna.RB_TrybOffsetowy.Value = False AndAlso Form_Glowna.SB_PZ_CyfraPapier.Value = True Then 'jeżeli jest cyfrowa
            ' For example, a print area height of 450 minus (10 + 5) minus a strip height limit of
            ' 400 gives 35. A digital paper height of 485 then gives (450 / 4) * 2 = 225.
            uX = ImpositionState.PrintAreaHeight - (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) - SettingsExporter.StripHeightLimit
            nud_WycinkaPozioma.Value = ((Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - uX) / 4) * 2

            SettingsExporter.SaveSettings(My.Settings.Zestaw, False) ' False żeby nie zapisywał textboxa

        End If
    End Sub
#End Region

End Class
End Namespace
