' Edits the colour patches of a control strip and handles this dialog's load and close.
' DefiniujKolorKostki passes one patch's values to Form_Kolor through the shared ImpositionState,
' then writes the edited values back and redraws. Loading syncs control states and position, and
' clears _confirmed, which closing reads.
Imports DevComponents.DotNetBar
Imports App.Geometry
Imports SettingsExport


Namespace Prinera
Partial Public Class Znaczniki_Paski
    Inherits DevComponents.DotNetBar.Office2007Form



    Public Sub DefiniujKolorKostki(ByVal Numer_kostki As Integer)
        ImpositionState.CyanPercent = SettingsExporter.PatchCyanPercent(Numer_kostki)
        ImpositionState.MagentaPercent = SettingsExporter.PatchMagentaPercent(Numer_kostki)
        ImpositionState.YellowPercent = SettingsExporter.PatchYellowPercent(Numer_kostki)
        ImpositionState.BlackPercent = SettingsExporter.PatchBlackPercent(Numer_kostki)
        ImpositionState.IsSpotColor = SettingsExporter.PatchIsSpot(Numer_kostki)
        ImpositionState.SpotTint = SettingsExporter.PatchSpotTint(Numer_kostki)

        ' Checking both vbNullString and "" covers Nothing and empty; either way the RGB value is
        ' stored so the colour dialog never opens with a blank spot name.
        If SettingsExporter.PatchSpotName(Numer_kostki) = vbNullString Or SettingsExporter.PatchSpotName(Numer_kostki) = "" Then
            ImpositionState.SpotColorName = RGB(255, 255, 240)
        Else
            ImpositionState.SpotColorName = SettingsExporter.PatchSpotName(Numer_kostki)
        End If

        ' ShowDialog blocks, so the write-back below runs only after Form_Kolor closes and copies
        ' whatever ImpositionState then holds.
        Form_Kolor.ShowDialog()

        SettingsExporter.PatchCyanPercent(Numer_kostki) = ImpositionState.CyanPercent
        SettingsExporter.PatchMagentaPercent(Numer_kostki) = ImpositionState.MagentaPercent
        SettingsExporter.PatchYellowPercent(Numer_kostki) = ImpositionState.YellowPercent
        SettingsExporter.PatchBlackPercent(Numer_kostki) = ImpositionState.BlackPercent
        SettingsExporter.PatchIsSpot(Numer_kostki) = ImpositionState.IsSpotColor
        SettingsExporter.PatchSpotName(Numer_kostki) = ImpositionState.SpotColorName
        SettingsExporter.PatchSpotTint(Numer_kostki) = ImpositionState.SpotTint

        Odswiez_kostki()
        Form_Glowna.Rysuj_ctp(False)
    End Sub


    Private Overloads Sub OnFormClosing(ByVal d As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' IsSplitPages is raised only for the duration of this reload and lowered right after.
        ImpositionState.IsSplitPages = True
        SettingsExporter.LoadStripeSettings(SettingsExporter.BasePath & "", True)
        ImpositionState.IsSplitPages = False
        ' Without confirmation, the main form is redrawn.
        If Not _confirmed Then Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub OnFormLoad(ByVal d As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Opacity = 0
        SettingsExporter.ApplyColorScheme(Me)

        ' Keeps the main form's toggle button in step with sb_PASKI.
        Form_Glowna.ButtonX_ZnacznikiPaski.Checked = sb_PASKI.Value


        ' The stripe option groups are usable only while sb_PASKI is on.
        sb_PaskiZewnetrzne.Enabled = sb_PASKI.Value
        gp_PZewnetrzny.Enabled = sb_PASKI.Value
        gp_Programowy.Enabled = sb_PASKI.Value
        StripeOptionsGroup.Enabled = sb_PASKI.Value
        tlp3.Enabled = sb_PASKI.Value

        ' Places the form 68 px inside the main form's right edge, vertically centred: main X=100,
        ' width 1000, this width 300 gives X=732.
        Me.Location = New Drawing.Point(Form_Glowna.Location.X + Form_Glowna.Width - Me.Width - 68, CInt(Form_Glowna.Location.Y + (Form_Glowna.Height - Me.Height) / 2))

        _confirmed = False

        btn_ZapiszDefault.Checked = False
    End Sub

    Private Sub ValidateCheckedCubes()
        ' If none of the twelve patches is checked, warns and checks the first so at least one
        ' remains selected.
        If OptionCheckBox1.Checked = False And OptionCheckBox2.Checked = False And OptionCheckBox3.Checked = False And OptionCheckBox4.Checked = False And _
           OptionCheckBox5.Checked = False And OptionCheckBox6.Checked = False And OptionCheckBox7.Checked = False And OptionCheckBox8.Checked = False And OptionCheckBox9.Checked = False And OptionCheckBox10.Checked = False And OptionCheckBox11.Checked = False And OptionCheckBox12.Checked = False Then
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txt_Sprawdz_kolor_kostek, My.Resources.ResourceStrings.txtOstrzezenie, MessageBoxButtons.OK, "", "", "!"c, False)
            OptionCheckBox1.Checked = True
        End If
    End Sub


End Class
End Namespace
