' Two click handlers on the main form. The first opens the custom size dialog for the selected
' column, row and side of the imposition grid. It sets the dialog's labels and which K and W
' inputs are enabled according to the checked layout mode, and fills the inputs from the
' ImpositionState grids. When the dialog returns OK, it reruns the layout calculations and
' redraws. The second saves the settings to a file the user picks, rebuilds the ribbon title from
' ImpositionState, and re-executes the command for the active source tab taken from
' SettingsExporter.
Imports System.Drawing.Printing
Imports Prinera.Moduły
Imports System.Management
Imports Infralution.Licensing
Imports PrineraLicenseService
Imports O2S.Components.PDFRender4NET
Imports O2S.Components.PDFView4NET
Imports System.IO
Imports DynamicPDF
Imports DynamicPDF.Merger
Imports System.Xml.Serialization
Imports System.IO.Compression
Imports App.Geometry
Imports SettingsExport


Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Everything below runs only when ImpositionState.IsGripperSingleMode is False; otherwise the
    ''' click does nothing. Each layout-mode button is tested in its own If, not ElseIf, so if
    ''' several were checked, the later block's label text and enabled states would overwrite the
    ''' earlier ones.
    ''' </summary>
    Private Sub OpenPageSizeDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_WlasnyRozmiarUzytka.Click
        '--jezeli nie aktywny kreator uruchamiam okno nowy rozmiar
        If ImpositionState.IsGripperSingleMode = False Then
            ' In VB, + binds tighter than &, so the side is shown one-based. For example, column
            ' 2, row 3, wybrana_strona 0 produces a header containing 2, 3 and 1.
            Form_NowyRozmiar.GroupPanel3.Text = "[" & My.Resources.ResourceStrings.txtKolumna & wybrana_kolumna & My.Resources.ResourceStrings.txtWiersz & wybrany_wiersz & My.Resources.ResourceStrings.txtStrona & wybrana_strona + 1 & ")"
            ' The dialog gets its own copy of the selection, and every test below reads these
            ' copies rather than the main form's fields.
            Form_NowyRozmiar.biezaca_kolumna = wybrana_kolumna
            Form_NowyRozmiar.biezacy_wiersz = wybrany_wiersz
            Form_NowyRozmiar.biezaca_strona = wybrana_strona
            If ButtonX_Jednostronny.Checked = True Then
                Form_NowyRozmiar.LabelX4.Text = My.Resources.ResourceStrings.txtWycinka_PK
                Form_NowyRozmiar.LabelX5.Text = My.Resources.ResourceStrings.txtWycinka_PW

                ' The last column, equal to NUD_UzytkiKolumny.Value, disables the K label and
                ' input. The last row disables the W label and input in the same way.
                If Form_NowyRozmiar.biezaca_kolumna = NUD_UzytkiKolumny.Value Then
                    Form_NowyRozmiar.LabelX4.Enabled = False
                    Form_NowyRozmiar.II_Wycinka_K.Enabled = False
                Else
                    Form_NowyRozmiar.LabelX4.Enabled = True
                    Form_NowyRozmiar.II_Wycinka_K.Enabled = True
                End If
                If Form_NowyRozmiar.biezacy_wiersz = NUD_UzytkiWiersze.Value Then
                    Form_NowyRozmiar.LabelX5.Enabled = False
                    Form_NowyRozmiar.II_Wycinka_W.Enabled = False
                Else
                    Form_NowyRozmiar.LabelX5.Enabled = True
                    Form_NowyRozmiar.II_Wycinka_W.Enabled = True
                End If

            End If
            If ButtonX_DwustronnyNiepelnyB.Checked = True Then

                ' The / operator gives a Double, so the split is not rounded. With
                ' PlateColumnsCount 5 the limit is 2.5, so columns 1–2 get the PK label and
                ' columns 3–5 get LK. In this mode only the W input's enabled state is set, and
                ' the K input keeps whatever state it had before.
                If Form_NowyRozmiar.biezaca_kolumna <= (ImpositionState.PlateColumnsCount / 2) Then
                    Form_NowyRozmiar.LabelX4.Text = My.Resources.ResourceStrings.txtWycinka_PK
                    Form_NowyRozmiar.LabelX5.Text = My.Resources.ResourceStrings.txtWycinka_PW


                Else
                    Form_NowyRozmiar.LabelX4.Text = My.Resources.ResourceStrings.txtWycinka_LK
                    Form_NowyRozmiar.LabelX5.Text = My.Resources.ResourceStrings.txtWycinka_PW


                End If

                If Form_NowyRozmiar.biezacy_wiersz = NUD_UzytkiWiersze.Value Then
                    Form_NowyRozmiar.LabelX5.Enabled = False
                    Form_NowyRozmiar.II_Wycinka_W.Enabled = False
                Else
                    Form_NowyRozmiar.LabelX5.Enabled = True
                    Form_NowyRozmiar.II_Wycinka_W.Enabled = True
                End If

            End If
            If ButtonX_DwustronnyNiepelnyC.Checked = True Then

                ' Same floating split as for columns, by row against PlateRowCount. With 3 copies,
                ' row 1 gets PW and rows 2 and 3 get NW.
                If Form_NowyRozmiar.biezacy_wiersz <= (ImpositionState.PlateRowCount / 2) Then
                    Form_NowyRozmiar.LabelX4.Text = My.Resources.ResourceStrings.txtWycinka_PK
                    Form_NowyRozmiar.LabelX5.Text = My.Resources.ResourceStrings.txtWycinka_PW


                Else
                    Form_NowyRozmiar.LabelX4.Text = My.Resources.ResourceStrings.txtWycinka_PK
                    Form_NowyRozmiar.LabelX5.Text = My.Resources.ResourceStrings.txtWycinka_NW


                End If

                ' Only the K input's enabled state is set in this mode, and the W input keeps its
                ' earlier state. The last-column rule is the same one the single-sided mode uses.
                If Form_NowyRozmiar.biezaca_kolumna = NUD_UzytkiKolumny.Value Then
                    Form_NowyRozmiar.LabelX4.Enabled = False
                    Form_NowyRozmiar.II_Wycinka_K.Enabled = False
                Else
                    Form_NowyRozmiar.LabelX4.Enabled = True
                    Form_NowyRozmiar.II_Wycinka_K.Enabled = True
                End If

            End If
            If ButtonX_DwustronnyPelnyB.Checked = True Then
                ' Side 0 in mode B uses the single-sided rules unchanged.
                If Form_NowyRozmiar.biezaca_strona = 0 Then

                    Form_NowyRozmiar.LabelX4.Text = My.Resources.ResourceStrings.txtWycinka_PK
                    Form_NowyRozmiar.LabelX5.Text = My.Resources.ResourceStrings.txtWycinka_PW

                    If Form_NowyRozmiar.biezaca_kolumna = NUD_UzytkiKolumny.Value Then
                        Form_NowyRozmiar.LabelX4.Enabled = False
                        Form_NowyRozmiar.II_Wycinka_K.Enabled = False
                    Else
                        Form_NowyRozmiar.LabelX4.Enabled = True
                        Form_NowyRozmiar.II_Wycinka_K.Enabled = True
                    End If
                    If Form_NowyRozmiar.biezacy_wiersz = NUD_UzytkiWiersze.Value Then
                        Form_NowyRozmiar.LabelX5.Enabled = False
                        Form_NowyRozmiar.II_Wycinka_W.Enabled = False
                    Else
                        Form_NowyRozmiar.LabelX5.Enabled = True
                        Form_NowyRozmiar.II_Wycinka_W.Enabled = True
                    End If
                End If

                ' Side 1 mirrors the columns. It gets the LK label, and column 1, instead of the
                ' last column, disables the K input. The last row still disables W.
                If Form_NowyRozmiar.biezaca_strona = 1 Then
                    Form_NowyRozmiar.LabelX4.Text = My.Resources.ResourceStrings.txtWycinka_LK
                    Form_NowyRozmiar.LabelX5.Text = My.Resources.ResourceStrings.txtWycinka_PW

                    ' Compared with the literal 1, not with a count, so this holds whatever the
                    ' number of columns.
                    If Form_NowyRozmiar.biezaca_kolumna = 1 Then
                        Form_NowyRozmiar.LabelX4.Enabled = False
                        Form_NowyRozmiar.II_Wycinka_K.Enabled = False
                    Else
                        Form_NowyRozmiar.LabelX4.Enabled = True
                        Form_NowyRozmiar.II_Wycinka_K.Enabled = True
                    End If

                    If Form_NowyRozmiar.biezacy_wiersz = NUD_UzytkiWiersze.Value Then
                        Form_NowyRozmiar.LabelX5.Enabled = False
                        Form_NowyRozmiar.II_Wycinka_W.Enabled = False
                    Else
                        Form_NowyRozmiar.LabelX5.Enabled = True
                        Form_NowyRozmiar.II_Wycinka_W.Enabled = True
                    End If

                End If
            End If
            If ButtonX_DwustronnyPelnyC.Checked = True Then

                ' Side 0 in mode C also repeats the single-sided rules.
                If Form_NowyRozmiar.biezaca_strona = 0 Then

                    Form_NowyRozmiar.LabelX4.Text = My.Resources.ResourceStrings.txtWycinka_PK
                    Form_NowyRozmiar.LabelX5.Text = My.Resources.ResourceStrings.txtWycinka_PW

                    If Form_NowyRozmiar.biezaca_kolumna = NUD_UzytkiKolumny.Value Then
                        Form_NowyRozmiar.LabelX4.Enabled = False
                        Form_NowyRozmiar.II_Wycinka_K.Enabled = False
                    Else
                        Form_NowyRozmiar.LabelX4.Enabled = True
                        Form_NowyRozmiar.II_Wycinka_K.Enabled = True
                    End If
                    If Form_NowyRozmiar.biezacy_wiersz = NUD_UzytkiWiersze.Value Then
                        Form_NowyRozmiar.LabelX5.Enabled = False
                        Form_NowyRozmiar.II_Wycinka_W.Enabled = False
                    Else
                        Form_NowyRozmiar.LabelX5.Enabled = True
                        Form_NowyRozmiar.II_Wycinka_W.Enabled = True
                    End If
                End If
                ' Side 1 in mode C mirrors the rows instead of the columns. It gets the NW label,
                ' and row 1 disables the W input, while the last column still disables K.
                If Form_NowyRozmiar.biezaca_strona = 1 Then

                    Form_NowyRozmiar.LabelX4.Text = My.Resources.ResourceStrings.txtWycinka_PK
                    Form_NowyRozmiar.LabelX5.Text = My.Resources.ResourceStrings.txtWycinka_NW

                    If Form_NowyRozmiar.biezaca_kolumna = NUD_UzytkiKolumny.Value Then
                        Form_NowyRozmiar.LabelX4.Enabled = False
                        Form_NowyRozmiar.II_Wycinka_K.Enabled = False
                    Else
                        Form_NowyRozmiar.LabelX4.Enabled = True
                        Form_NowyRozmiar.II_Wycinka_K.Enabled = True
                    End If
                    If Form_NowyRozmiar.biezacy_wiersz = 1 Then
                        Form_NowyRozmiar.LabelX5.Enabled = False
                        Form_NowyRozmiar.II_Wycinka_W.Enabled = False
                    Else
                        Form_NowyRozmiar.LabelX5.Enabled = True
                        Form_NowyRozmiar.II_Wycinka_W.Enabled = True
                    End If
                End If
            End If
            '----------jezeli nie ma zadnego pliku w tabeli
            If DGW_ListaPlikowI.RowCount = 0 Then
                ' With no rows in DGW_ListaPlikowI, the selected-page button stays disabled.
                Form_NowyRozmiar.btn_ZaznaczonaStrona.Enabled = False
            Else
                Form_NowyRozmiar.btn_ZaznaczonaStrona.Enabled = True
            End If

            ' Column-indexed grids feed II_Kolumna and the K input, and row-indexed grids feed
            ' II_Wiersz and the W input. All four are also indexed by side, so each side of a
            ' sheet keeps its own values.
            Form_NowyRozmiar.II_Kolumna.Value = ImpositionState.ScaleGrid(Form_NowyRozmiar.biezaca_kolumna, Form_NowyRozmiar.biezaca_strona)
            Form_NowyRozmiar.II_Wiersz.Value = ImpositionState.OffsetGrid(Form_NowyRozmiar.biezacy_wiersz, Form_NowyRozmiar.biezaca_strona)
            Form_NowyRozmiar.II_Wycinka_K.Value = ImpositionState.CellWidthGrid(Form_NowyRozmiar.biezaca_kolumna, Form_NowyRozmiar.biezaca_strona)
            Form_NowyRozmiar.II_Wycinka_W.Value = ImpositionState.CellHeightGrid(Form_NowyRozmiar.biezacy_wiersz, Form_NowyRozmiar.biezaca_strona)
            ' ShowDialog blocks until the dialog closes, and its outcome is then read from the
            ' form's DialogResult property.
            Form_NowyRozmiar.ShowDialog()

            If Form_NowyRozmiar.DialogResult = Windows.Forms.DialogResult.OK Then
                ' All the recalculation steps run first, in this fixed order, and the plate redraw
                ' with Rysuj_ctp(False) comes last. A cancelled dialog skips all of this.
                Oblicz_Obroty_i_Wyrownania_Na_Wzorze()
                Oblicz_Obroty_i_wyrownania()
                Podsumuj_skladke_I_KreatorFalse()
                SettingsExporter.RecalculatePrintArea()
                Rysuj_ctp(False)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Two menu items share this handler.
    ''' </summary>
    Private Sub SaveSettingsAndUpdateTitle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem_ZapiszUstawieniaJako2.Click, ButtonItem_ZapiszUstawieniaJako3.Click

        If SaveFileDialogUstawienia.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The settings are written before the title and tab are updated. If the save dialog is
            ' cancelled, only the final Refresh runs.
            Form_PasekWykonaj.ZAPISZ_USTAWIENIA(SaveFileDialogUstawienia.FileName, True)

            ' The "dtp" and "mono" branches build identical titles and differ only in the command
            ' they execute. Any other ActiveSourceTab value leaves the title as it was and runs no
            ' command.
            If SettingsExporter.ActiveSourceTab = "dtp" Then
                If ImpositionState.ExportFileSuffix = "" Then
                    ' With an empty ExportFileSuffix, the title is just the print-area text
                    ' followed by the printer and color profile names.
                    RibbonControl1.TitleText = My.Resources.ResourceStrings.txtRozmiar_pola_zadruku & " (" & ImpositionState.PrinterProfileName & " cm; " & ImpositionState.ColorProfileName
                End If

                ' A non-empty suffix is treated as a path, and only its file name without the
                ' extension goes in brackets. For example, "C:\out\job.pdf" gives a title starting
                ' with "[job] - ".
                If ImpositionState.ExportFileSuffix <> "" Then
                    RibbonControl1.TitleText = "[" & System.IO.Path.GetFileNameWithoutExtension(ImpositionState.ExportFileSuffix) & "] - " & My.Resources.ResourceStrings.txtRozmiar_pola_zadruku & " (" & ImpositionState.PrinterProfileName & " cm; " & ImpositionState.ColorProfileName
                End If

                ' The MULTI tab command runs after the title is set.
                CMD_RibbonTabItem_MULTI_Click.Execute()
            End If

            If SettingsExporter.ActiveSourceTab = "mono" Then
                If ImpositionState.ExportFileSuffix = "" Then
                    RibbonControl1.TitleText = My.Resources.ResourceStrings.txtRozmiar_pola_zadruku & " (" & ImpositionState.PrinterProfileName & " cm; " & ImpositionState.ColorProfileName
                End If

                If ImpositionState.ExportFileSuffix <> "" Then
                    RibbonControl1.TitleText = "[" & System.IO.Path.GetFileNameWithoutExtension(ImpositionState.ExportFileSuffix) & "] - " & My.Resources.ResourceStrings.txtRozmiar_pola_zadruku & " (" & ImpositionState.PrinterProfileName & " cm; " & ImpositionState.ColorProfileName
                End If
                ' The MONO tab command runs after the title is set, just as in the "dtp" branch.
                CMD_RibbonTabItem_MONO_Click.Execute()
            End If


        End If
        ' The form is repainted whether or not the save dialog was confirmed.
        Me.Refresh()

    End Sub

End Class
End Namespace
