' A dialog for editing reduction-mark settings, offering a manual reduction value or a computed
' one built from page count, thickness and a factor. Nearly every value change recomputes the
' result label L6 where applicable and calls Form_Glowna.Rysuj_ctp so the main form redraws. Load
' reads the settings from uv_offset.inf, seeds the page count and positions the dialog, and Shown
' then computes L6 and makes the form visible. OK and save-as-default save settings and set
' ZZMIENNA_Zamykanie, and FormClosing always reloads uv_offset.inf but redraws the main form only
' when that flag is still False.
Imports System.Drawing
Imports System.Windows.Forms
Imports DevComponents.DotNetBar

Namespace Prinera
Public Class Znaczniki_Redukcja
    ''' <summary>
    ''' Set True only by the OK and save-as-default paths so FormClosing skips its redraw; Load
    ''' resets it to False.
    ''' </summary>
    Dim ZZMIENNA_Zamykanie As Boolean = False
    Private Sub Znaczniki_Redukcja_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' IsSplitPages is held True only for the reload call below and is put back to False
        ' straight after it.
        App.Geometry.ImpositionState.IsSplitPages = True
        SettingsExport.SettingsExporter.LoadReductionMarks(SettingsExport.SettingsExporter.BasePath & "uv_offset.inf", True)
        App.Geometry.ImpositionState.IsSplitPages = False
        ' Only closing without OK or save-as-default, such as Cancel or the title-bar close,
        ' reaches this redraw.
        If ZZMIENNA_Zamykanie = False Then Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub Znaczniki_Redukcja_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The form stays transparent through setup; Shown sets Opacity again once L6 is computed,
        ' so the controls are never seen half-arranged.
        Opacity = 0
        SettingsExport.SettingsExporter.ApplyColorScheme(Me)
        SettingsExport.SettingsExporter.LoadReductionMarks(SettingsExport.SettingsExporter.BasePath & "uv_offset.inf", True)

        ' The page count is seeded from the file list only when the row count is even. For
        ' example, 8 rows gives 8, but 7 rows gives 0, which then fails the match test below and
        ' turns the field red.
        If Form_Glowna.DGW_ListaPlikowM.Rows.Count Mod 2 = 0 Then
            nud_IloscStron.Value = Form_Glowna.DGW_ListaPlikowM.Rows.Count
        Else
            nud_IloscStron.Value = 0
        End If


        ' Mirrors SB_RedukcjaMetodaReczna_ValueChanged: manual mode shows only L1 and the manual
        ' value, while computed mode shows L2 to L6 and its three inputs.
        If SB_RedukcjaMetodaReczna.Value Then
            L1.Visible = 1
            nud_RedukcjaReczna.Visible = 1
            L2.Visible = 0
            L3.Visible = 0
            L4.Visible = 0
            L5.Visible = 0
            L6.Visible = 0

            nud_IloscStron.Visible = 0
            nud_RedukcjaGrubosc.Visible = 0
            nud_RedukcjaJakosc.Visible = 0


        Else
            L1.Visible = 0
            nud_RedukcjaReczna.Visible = 0
            L2.Visible = 1
            L3.Visible = 1
            L4.Visible = 1
            L5.Visible = 1
            L6.Visible = 1

            nud_IloscStron.Visible = 1
            nud_RedukcjaGrubosc.Visible = 1
            nud_RedukcjaJakosc.Visible = 1


        End If
        ' The page field keeps the normal colours of the thickness field only when it equals the
        ' file list row count; any mismatch is flagged white on red.
        If nud_IloscStron.Value = Form_Glowna.DGW_ListaPlikowM.RowCount Then
            nud_IloscStron.ForeColor = nud_RedukcjaGrubosc.ForeColor
            nud_IloscStron.BackColor = nud_RedukcjaGrubosc.BackColor
        Else
            nud_IloscStron.ForeColor = Color.White
            nud_IloscStron.BackColor = Color.Red
        End If

        ' Places the dialog 68 pixels in from the main form's right edge and centres it vertically
        ' on the main form.
        Location = New Point(Form_Glowna.Location.X + Form_Glowna.Width - Width - 68, Form_Glowna.Location.Y + (Form_Glowna.Height - Height) / 2)
        ' Same enabling logic as sb_REDUKCJA_ValueChanged, applied here because setting values
        ' during Load may not raise that handler.
        Form_Glowna.ButtonX_ZnacznikiRedukcja.Checked = sb_REDUKCJA.Value
        SB_RedukcjaMetodaReczna.Enabled = sb_REDUKCJA.Value
        tlp1.Enabled = sb_REDUKCJA.Value
        sb_MetodaKadrowanie.Enabled = sb_REDUKCJA.Value
        ZZMIENNA_Zamykanie = False
    End Sub

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        SettingsExport.SettingsExporter.SaveReductionSettings(My.Settings.Zestaw, False)
        ZZMIENNA_Zamykanie = True
        Close()

    End Sub

    Private Sub Znaczniki_Redukcja_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The computed result needs a nonzero page count divisible by 4. It is thickness times
        ' (pages \ 4 - 1) times the factor, rounded to 2 places. With 16 pages, thickness 0.1 and
        ' factor 2, that is 0.1 * 3 * 2 = 0.6, while 6 pages gives 0.
        If CInt(nud_IloscStron.Value) <> 0 And CInt(nud_IloscStron.Value) Mod 2 <> 1 And CInt(nud_IloscStron.Value) Mod 4 = 0 Then
            L6.Text = Math.Round(nud_RedukcjaGrubosc.Value * (CInt(nud_IloscStron.Value) \ 4 - 1) * nud_RedukcjaJakosc.Value, 2)
        Else
            L6.Text = 0
        End If
        Opacity = 100

        nud_RedukcjaReczna.Focus()
    End Sub

    Private Sub Anuluj_Click(sender As Object, e As EventArgs) Handles btn_Anuluj.Click
        Me.Close()
    End Sub
    Private Sub SB_RedukcjaMetodaReczna_ValueChanged(sender As Object, e As EventArgs) Handles SB_RedukcjaMetodaReczna.ValueChanged
        If SB_RedukcjaMetodaReczna.Value Then
            L1.Visible = 1
            nud_RedukcjaReczna.Visible = 1
            L2.Visible = 0
            L3.Visible = 0
            L4.Visible = 0
            L5.Visible = 0
            L6.Visible = 0
            nud_IloscStron.Visible = 0
            nud_RedukcjaGrubosc.Visible = 0
            nud_RedukcjaJakosc.Visible = 0


        Else
            L1.Visible = 0
            nud_RedukcjaReczna.Visible = 0
            L2.Visible = 1
            L3.Visible = 1
            L4.Visible = 1
            L5.Visible = 1
            L6.Visible = 1
            nud_IloscStron.Visible = 1
            nud_RedukcjaGrubosc.Visible = 1
            nud_RedukcjaJakosc.Visible = 1

        End If
        Form_Glowna.Rysuj_ctp(False)
    End Sub

    Private Sub nud_RedukcjaGrubosc_ValueChanged(sender As Object, e As EventArgs) Handles nud_RedukcjaGrubosc.ValueChanged
        Dim hadFocus As Boolean = nud_RedukcjaGrubosc.ContainsFocus
        ' The control is disabled while the main form redraws. Disabling a focused control moves
        ' focus away, so focus is given back afterwards only if the control held it before.
        nud_RedukcjaGrubosc.Enabled = False
        If CInt(nud_IloscStron.Value) <> 0 And CInt(nud_IloscStron.Value) Mod 2 <> 1 And CInt(nud_IloscStron.Value) Mod 4 = 0 Then
            L6.Text = Math.Round(nud_RedukcjaGrubosc.Value * (CInt(nud_IloscStron.Value) \ 4 - 1) * nud_RedukcjaJakosc.Value, 2)
        Else
            L6.Text = 0
        End If
        Form_Glowna.Rysuj_ctp(False)
        nud_RedukcjaGrubosc.Enabled = True
        If hadFocus Then nud_RedukcjaGrubosc.Focus()
    End Sub

    Private Sub nud_RedukcjaJakosc_ValueChanged(sender As Object, e As EventArgs) Handles nud_RedukcjaJakosc.ValueChanged
        Dim hadFocus As Boolean = nud_RedukcjaJakosc.ContainsFocus
        nud_RedukcjaJakosc.Enabled = False
        If CInt(nud_IloscStron.Value) <> 0 And CInt(nud_IloscStron.Value) Mod 2 <> 1 And CInt(nud_IloscStron.Value) Mod 4 = 0 Then
            L6.Text = Math.Round(nud_RedukcjaGrubosc.Value * (CInt(nud_IloscStron.Value) \ 4 - 1) * nud_RedukcjaJakosc.Value, 2)
        Else
            L6.Text = 0
        End If
        Form_Glowna.Rysuj_ctp(False)
        nud_RedukcjaJakosc.Enabled = True
        If hadFocus Then nud_RedukcjaJakosc.Focus()
    End Sub

    Private Sub sb_REDUKCJA_ValueChanged(sender As Object, e As EventArgs) Handles sb_REDUKCJA.ValueChanged


        ' Keeps the main form's toggle button and the enabled state of the other inputs in step
        ' with the reduction switch.
        Form_Glowna.ButtonX_ZnacznikiRedukcja.Checked = sb_REDUKCJA.Value
        SB_RedukcjaMetodaReczna.Enabled = sb_REDUKCJA.Value
        tlp1.Enabled = sb_REDUKCJA.Value
        sb_MetodaKadrowanie.Enabled = sb_REDUKCJA.Value


        Form_Glowna.Rysuj_ctp(False)
        Redraw()
    End Sub

    Private Sub Button_ZapiszZnaczniki_Domyslne_Click(sender As Object, e As EventArgs) Handles btn_ZapiszDomyslne.Click
        ' Saves with the flag True and then again with False, so this path also performs the save
        ' that OK does.
        SettingsExport.SettingsExporter.SaveReductionSettings(My.Settings.Zestaw, True)
        SettingsExport.SettingsExporter.SaveReductionSettings(My.Settings.Zestaw, False)
        ZZMIENNA_Zamykanie = True
        Close()
    End Sub

    ''' <summary>
    ''' Unlike the thickness and factor handlers, this one also refreshes the red mismatch
    ''' colouring. That check runs the same way in both branches, whether or not the count qualifies
    ''' for the computation.
    ''' </summary>
    Private Sub nud_IloscStron_ValueChanged(sender As Object, e As EventArgs) Handles nud_IloscStron.ValueChanged
        Dim hadFocus As Boolean = nud_IloscStron.ContainsFocus
        nud_IloscStron.Enabled = False
        If CInt(nud_IloscStron.Value) <> 0 And CInt(nud_IloscStron.Value) Mod 2 <> 1 And CInt(nud_IloscStron.Value) Mod 4 = 0 Then
            L6.Text = Math.Round(nud_RedukcjaGrubosc.Value * (CInt(nud_IloscStron.Value) \ 4 - 1) * nud_RedukcjaJakosc.Value, 2)
            If nud_IloscStron.Value = Form_Glowna.DGW_ListaPlikowM.RowCount Then
                nud_IloscStron.ForeColor = nud_RedukcjaGrubosc.ForeColor
                nud_IloscStron.BackColor = nud_RedukcjaGrubosc.BackColor
            Else
                nud_IloscStron.ForeColor = Color.White
                nud_IloscStron.BackColor = Color.Red
            End If
        Else
            L6.Text = 0
            If nud_IloscStron.Value = Form_Glowna.DGW_ListaPlikowM.RowCount Then
                nud_IloscStron.ForeColor = nud_RedukcjaGrubosc.ForeColor
                nud_IloscStron.BackColor = nud_RedukcjaGrubosc.BackColor
            Else
                nud_IloscStron.ForeColor = Color.White
                nud_IloscStron.BackColor = Color.Red
            End If
        End If

        Form_Glowna.Rysuj_ctp(False)
        nud_IloscStron.Enabled = True
        If hadFocus Then nud_IloscStron.Focus()

    End Sub

    Private Sub sb_MetodaKadrowanie_ValueChanged(sender As Object, e As EventArgs) Handles sb_MetodaKadrowanie.ValueChanged
        Form_Glowna.Rysuj_ctp(False)
    End Sub

    ''' <summary>
    ''' The manual value takes no part in L6, so this handler only triggers a redraw, with the same
    ''' disable and focus-restore guard as the other numeric fields.
    ''' </summary>
    Private Sub nud_ValueChanged(sender As Object, w As EventArgs) Handles nud_RedukcjaReczna.ValueChanged
        Dim hadFocus As Boolean = nud_RedukcjaReczna.ContainsFocus
        nud_RedukcjaReczna.Enabled = False
        Form_Glowna.Rysuj_ctp(False)
        nud_RedukcjaReczna.Enabled = True
        If hadFocus Then nud_RedukcjaReczna.Focus()
    End Sub
End Class
End Namespace
