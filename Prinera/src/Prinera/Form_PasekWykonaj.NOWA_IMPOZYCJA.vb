' Resets the main window to a blank imposition while this form reports progress. NOWA_IMPOZYCJA
' hides and minimizes the main window, then advances a progress bar through several steps: it
' clears the file list, runs CMD_ZmianaZestawuCO, empties the TSDI and MULTI grids when their
' ribbon tabs are visible, loads two profiles and restores the autofill controls. Afterwards it
' shows the main window again in its saved state. The active source tab is read before the
' profiles load and written back after them. On any exception it shows a warning, returns False
' and exits the thread, and the Finally block always closes this form.
Imports DevComponents.DotNetBar
Imports Prinera
Imports SettingsExport
Imports App.Geometry


Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits Form

    ''' <summary>
    ''' Each repaint of the progress bar processes queued window messages, so the label and
    ''' percentage text can update while the reset runs synchronously on the UI thread.
    ''' </summary>
    Private Sub PumpPendingEvents(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ProgressBarX2.Paint
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Function NOWA_IMPOZYCJA() As Boolean
        ' Starts as True, and only the Catch branch turns it to False.
        NOWA_IMPOZYCJA = True

        Wykonywanie_projektu = False
        Zapisywanie_projektu = False
        Wczytywanie_projektu = False
        Resetowanie_ustawien = True
        ' Saved here so the window can be restored to the same state after the hide and minimize
        ' below.
        Form_Glowna.FormWindowStateCurrent = Form_Glowna.WindowState
        Form_Glowna.Hide()
        Form_Glowna.WindowState = FormWindowState.Minimized

        ' These assignments override the ones above, so during the reset the loading flag is True
        ' alongside the reset flag.
        Zapisywanie_projektu = False
        Wykonywanie_projektu = False
        Wczytywanie_projektu = True

        Me.Text = "Create automatic imposition file"
        MyBase.Show()
        Me.Refresh()
        Try
            Dim buf_string As String
            ' Kept because the profile loads further down can change the active source tab, and it
            ' is written back right after them.
            buf_string = SettingsExporter.ActiveSourceTab
            Form_Glowna.exp_OpcjeWykonczeniowe.Expanded = False
            With ProgressBarX2
                .Maximum = 100
                .Value = 0
                .Value = 10
                .Text = ProgressBarX2.Value & "%"
                LabelX1.Text = "Reset form settings to default"
                Form_Glowna.ListaPlikow.Items.Clear()
                Form_Glowna.CMD_ZmianaZestawuCO.Execute()
                SettingsExporter.IsLoading = True
            End With

            With ProgressBarX2
                .Value = 30
                .Text = ProgressBarX2.Value & "%"
                LabelX1.Text = "Set paper size to A3"
                Form_Glowna.CMD_ZmianaZestawuCO.Execute()
                SettingsExporter.IsLoading = True
            End With

            With ProgressBarX2
                .Value = 50
                .Text = ProgressBarX2.Value & "%"
                LabelX1.Text = "Clear TSDI tables"
                ' The TSDI grids are only touched when that ribbon tab is shown, and the sheet
                ' index then restarts at 1.
                If Form_Glowna.RibbonTabItem_PRINERA.Visible = True Then
                    Form_Glowna.DGW_ListaPlikowI.RowCount = 0
                    Form_Glowna.DGW_Arkusze.ColumnCount = 1
                    Form_Glowna.Aktualizuj_po_zmianie_TSDI(True)
                    ImpositionState.ActiveSheetIndex = 1
                End If
            End With

            With ProgressBarX2
                .Value = 80
                .Text = ProgressBarX2.Value & "%"
                LabelX1.Text = "Clear MULTI table"
                If Form_Glowna.RibbonTabItem_MULTI.Visible = True Then
                    Form_Glowna.DGW_ListaPlikowM.RowCount = 0
                    Form_Glowna.Aktualizuj_po_zmianie_TSDI(True)
                End If
            End With

            With ProgressBarX2
                .Value = 80
                .Text = ProgressBarX2.Value & "%"
                LabelX1.Text = "Clear all pages"

                Dim aaa As Boolean = Form_Glowna.RibbonTabItem_PRINERA.Visible = True
                Dim aab As Boolean = Form_Glowna.RibbonTabItem_MULTI.Visible = True

                Form_Glowna.WindowState = FormWindowState.Minimized
                ' Both profile paths are BasePath joined with a resource string, so whatever those
                ' files contain replaces the current settings.
                SettingsExporter.LoadFirstProfile(SettingsExporter.BasePath & My.Resources.msg.robnic_nic_nie_rob)
                SettingsExporter.LoadSecondProfile(SettingsExporter.BasePath & My.Resources.msg.txtRun_noRun)

                'Disallow to save UI settings while reseting
                Form_Glowna.ButtonItem_ZapiszUstawienia3.Enabled = False
                Form_Glowna.ButtonItem_ZapiszUstawienia2.Enabled = False
                SettingsExporter.ActiveSourceTab = buf_string
            End With

            With ProgressBarX2
                .Value = 100
                .Text = ProgressBarX2.Value & "%"
                LabelX1.Text = "Reset Done!"
                ' Puts the autofill dialog back to defaults: one repetition, RB_All and sb_LG
                ' checked, and the three direction or position switches off.
                Dodatkowe_Autowypelnianie.sb_KierunekStos.Value = False
                Dodatkowe_Autowypelnianie.NUD_IloscPowtorzen.Value = 1
                Dodatkowe_Autowypelnianie.sb_LG.Checked = True
                Dodatkowe_Autowypelnianie.sb_KierunekWypelnianiaKolumny.Value = False
                Dodatkowe_Autowypelnianie.RB_All.Checked = True
                Dodatkowe_Autowypelnianie.Sb_PolozenieParzystychNaKoncu.Value = False
            End With
            Form_Glowna.Show()
            Form_Glowna.WindowState = Form_Glowna.FormWindowStateCurrent
            Form_Glowna.Refresh()
        Catch ex As Exception
            ' Exit Function skips the final flag reset at the end, so the reset flag stays True
            ' after a failure. The Finally block still runs before the method returns False.
            Form_Glowna.powodzenie = True
            Me.Hide()
            DialogForm.StartPosition = FormStartPosition.CenterScreen
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtProblem_z_wczytaniem1, My.Resources.ResourceStrings.txtOstrzezenie, My.Resources.ResourceStrings.txtWyslijAnonimowo, "", "", "?"c, False)
            NOWA_IMPOZYCJA = False
            Application.ExitThread()
            Cursor.Current = Cursors.Default
            Exit Function
        Finally
            ' Clearing the suffix first means the title check below depends only on the source tab
            ' being empty.
            ImpositionState.ExportFileSuffix = ""
            If SettingsExporter.ActiveSourceTab = "" AndAlso ImpositionState.ExportFileSuffix = "" Then
                Form_Glowna.RibbonControl1.TitleText = My.Resources.ResourceStrings.txtRozmiar_pola_zadruku & " " & ImpositionState.PrinterProfileName & " x " & ImpositionState.ColorProfileName
            End If
            If SettingsExporter.ActiveSourceTab = "" AndAlso ImpositionState.ExportFileSuffix = "" Then
                Form_Glowna.RibbonControl1.TitleText = My.Resources.ResourceStrings.txtRozmiar_pola_zadruku & " " & ImpositionState.PrinterProfileName & " x " & ImpositionState.ColorProfileName
            End If
            ' Runs on both success and failure, so the progress form never stays open.
            Me.Close()
        End Try
        ' Reached only when no exception occurred.
        Resetowanie_ustawien = False
    End Function
End Class
End Namespace
