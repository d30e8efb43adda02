' Provides a settings dialog for folding marks: an on/off switch, length and thickness fields, and
' a colour for the marks, with each change redrawing the main form's preview. Load reads the
' marking settings from the Adobe ini file, and the colour fields are carried through the shared
' ImpositionState values into Form_Kolor and back. OK and save-as-default write the settings and
' set Zapisanie_Domyslne before closing. The closing handler reads the ini file again and redraws
' the preview only when nothing was saved.
Imports SettingsExport.SettingsExporter
Imports App.Geometry.ImpositionState
Imports ceTe.DynamicPDF
Imports DevComponents.DotNetBar.Controls

Namespace Prinera
Public Class Znaczniki_Falcowanie

#Region "Właściwości Między Forms"
    'Kolor
    Public zFK_Spot As Boolean
    Public zFK_SpotName As String
    Public zFK_SpotTinta As Byte
    ''' <summary>
    ''' C, M, Y and K are percentages and are divided by 100 when the PDF colour is built.
    ''' </summary>
    Public zFK_C, zFK_M, zFK_Y, zFK_K As Integer

#End Region
    Private Sub Znaczniki_Falcowanie_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        ' IsSplitPages is true only while the ini file is read again, and is reset afterwards.
        IsSplitPages = True
        LoadMarkingSettings(BasePath & "Ustawienia_Adobe.ini", True)
        IsSplitPages = False
        ' OK and save-as-default set this flag before closing, so a redraw happens only after
        ' Cancel or a plain window close.
        If Zapisanie_Domyslne = False Then
            Form_Glowna.Rysuj_ctp(False)
        End If

    End Sub
    ''' <summary>
    ''' Set only when the colour dialog returns OK, and stays Nothing until then.
    ''' </summary>
    Public KZFK As ceTe.DynamicPDF.Color = Nothing
    Private Zapisanie_Domyslne As Boolean = False
    Private Sub Znaczniki_Falcowanie_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form stays invisible until Shown sets the opacity, so it does not appear before it
        ' has been positioned and filled.
        Me.Opacity = 0
        ApplyColorScheme(Me)
        LoadMarkingSettings(BasePath & "Ustawienia_Adobe.ini", True)

        ' Places the form 68 px inside the main form's right edge and centres it vertically: a
        ' main form at Y 100 with height 800 and a 400-high dialog gives Y 300.
        Me.Location = New System.Drawing.Point(Form_Glowna.Location.X + Form_Glowna.Width - Me.Width - 68, Form_Glowna.Location.Y + ((Form_Glowna.Height - Me.Height) / 2))

        If zFK_Spot = False Then CrossColorButton.Text = My.Resources.ResourceStrings.txtKolor + ": " + zFK_C.ToString + "-" + zFK_M.ToString + "-" + zFK_Y.ToString + "-" + zFK_K.ToString
        If zFK_Spot Then CrossColorButton.Text = My.Resources.ResourceStrings.txtKolor + ": " + zFK_SpotName + " (" + My.Resources.ResourceStrings.txtOdcien + " " + zFK_SpotTinta.ToString + "%)"

        Form_Glowna.ButtonX_ZnacznikiFalcowanie.Checked = sb_FALCOWANIE.Value
        OptionsLayout.Enabled = sb_FALCOWANIE.Value
        ' Reset on every load so that a save from an earlier opening does not skip the redraw on
        ' close.
        Zapisanie_Domyslne = False
    End Sub

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click

        ' The False flag is the only save made on OK, while save-as-default also makes a True save
        ' first.
        SaveFoldingSettings(My.Settings.Zestaw, False)
        Zapisanie_Domyslne = True

        Me.Close()

    End Sub

    Private Sub btn_KolorZnacznikaKrzyzowego_Click(sender As Object, e As EventArgs) Handles CrossColorButton.Click

        ' Form_Kolor works on the shared ImpositionState values, so the current mark colour is
        ' copied in before it opens and copied back only on OK.
        CyanPercent = zFK_C
        App.Geometry.ImpositionState.MagentaPercent = zFK_M
        YellowPercent = zFK_Y
        App.Geometry.ImpositionState.BlackPercent = zFK_K
        IsSpotColor = zFK_Spot
        SpotColorName = zFK_SpotName
        App.Geometry.ImpositionState.SpotTint = zFK_SpotTinta
        Form_Kolor.ShowDialog()


        If Form_Kolor.DialogResult = DialogResult.OK Then

            zFK_C = CyanPercent
            zFK_M = App.Geometry.ImpositionState.MagentaPercent
            zFK_Y = YellowPercent
            zFK_K = App.Geometry.ImpositionState.BlackPercent
            zFK_Spot = IsSpotColor
            zFK_SpotName = SpotColorName
            zFK_SpotTinta = App.Geometry.ImpositionState.SpotTint

            If zFK_Spot = False Then CrossColorButton.Text = My.Resources.ResourceStrings.txtKolor + ": " + zFK_C.ToString + "-" + zFK_M.ToString + "-" + zFK_Y.ToString + "-" + zFK_K.ToString
            If zFK_Spot Then CrossColorButton.Text = My.Resources.ResourceStrings.txtKolor + ": " + zFK_SpotName + " (" + My.Resources.ResourceStrings.txtOdcien + " " + zFK_SpotTinta.ToString + "%)"

            ' VB's / returns a Double, so a value of 50 becomes 0.5 here.
            If zFK_Spot = False Then KZFK = New ceTe.DynamicPDF.CmykColor(zFK_C / 100, zFK_M / 100, zFK_Y / 100, zFK_K / 100)
            If zFK_Spot Then
                Dim mCMYK As New CmykColor(zFK_C / 100, zFK_M / 100, zFK_Y / 100, zFK_K / 100)
                Dim mSpotInk As New SpotColorInk(zFK_SpotName, mCMYK)
                KZFK = New SpotColor(zFK_SpotTinta / 100, mSpotInk)
                ' This spot name takes CutMarkInk instead of the ink built from its own CMYK
                ' values, and it is also kept out of FontCache.
                If zFK_SpotName = "Brak (Biały)" Then KZFK = New SpotColor(zFK_SpotTinta / 100, CutMarkInk)
                If zFK_SpotName <> "Brak (Biały)" Then
                    ' Removing before adding replaces any earlier entry, so Add does not meet a
                    ' duplicate key. The stored value is a string such as 10-20-30-40.
                    FontCache.Remove(zFK_SpotName)
                    FontCache.Add(zFK_SpotName, zFK_C & "-" & zFK_M & "-" & zFK_Y & "-" & zFK_K)
                End If
            End If

            Form_Glowna.Rysuj_ctp(False)
        End If

    End Sub

    Private Sub btn_Anuluj_Click(sender As Object, e As EventArgs) Handles btn_Anuluj.Click
        Me.Close()
    End Sub

    Private Sub sb_FALCOWANIE_ValueChanged(sender As Object, e As EventArgs) Handles sb_FALCOWANIE.ValueChanged
        Form_Glowna.ButtonX_ZnacznikiFalcowanie.Checked = sb_FALCOWANIE.Value
        OptionsLayout.Enabled = sb_FALCOWANIE.Value
        Form_Glowna.Rysuj_ctp(False)
        Me.Redraw()
    End Sub

    Private Sub btn_ZapiszDomyslne_Click(sender As Object, e As EventArgs) Handles btn_ZapiszDomyslne.Click
        SaveFoldingSettings(My.Settings.Zestaw, True)
        SaveFoldingSettings(My.Settings.Zestaw, False)
        Zapisanie_Domyslne = True
        Me.Close()
    End Sub

    Private Sub nud_ZnacznikFalcowanie_ValueChanged(sender As Object, e As EventArgs) Handles nud_ZnacznikFalcowanieDlugosc.ValueChanged

        ' Disabling a focused control moves focus away, so focus is returned afterwards only if
        ' this field had it.
        Dim hadFocus As Boolean = nud_ZnacznikFalcowanieDlugosc.ContainsFocus
        nud_ZnacznikFalcowanieDlugosc.Enabled = False
        Form_Glowna.Rysuj_ctp(False)
        nud_ZnacznikFalcowanieDlugosc.Enabled = True
        If hadFocus Then nud_ZnacznikFalcowanieDlugosc.Focus()

    End Sub

    Private Sub nud_ZnacznikFalcowanieGrubosc_ValueChanged(sender As Object, e As EventArgs) Handles nud_ZnacznikFalcowanieGrubosc.ValueChanged

        Dim hadFocus As Boolean = nud_ZnacznikFalcowanieGrubosc.ContainsFocus
        nud_ZnacznikFalcowanieGrubosc.Enabled = False
        Form_Glowna.Rysuj_ctp(False)
        nud_ZnacznikFalcowanieGrubosc.Enabled = True
        If hadFocus Then nud_ZnacznikFalcowanieGrubosc.Focus()

    End Sub

    Private Sub sb_FalcowaniePojedynczeStrony_ValueChanged(sender As Object, e As EventArgs) Handles sb_ZLKnaObuStronach.ValueChanged
        Form_Glowna.Rysuj_ctp(False)

    End Sub

    Private Sub Znaczniki_Falcowanie_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Opacity = 100
    End Sub
End Class
End Namespace
