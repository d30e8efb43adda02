' Partial of the main ribbon form that recomputes the print area and redraws the preview when
' bleed values change, opens the file listed in the sheet grid, recolours the interface from two
' saved settings, starts the imposition wizard and updates status text on key release. The four
' bleed handlers share two flags. SettingsExporter.IsLoading marks values set by code so the
' redraw through Rysuj_ctp can be skipped. ImpositionState.IsGripperSingleMode switches off the
' top, bottom and right handlers. When ChB_SpadyRowne_i is checked, the left bleed drives the
' other three and only its handler does the recalculation and redraw.
#Region "Imports"
Imports DevComponents.DotNetBar

#End Region

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "EVENTS"
    ''' <summary>
    ''' Left bleed is the master value. With equal bleeds checked, one change sets all four sides,
    ''' triggers one recalculation and one redraw, and disables the three other inputs. For example,
    ''' typing 3 here makes top, bottom and right 3 as well. Unlike the other three handlers, this
    ''' one does not check IsGripperSingleMode.
    ''' </summary>
    Private Sub OnBleedLeftIChanged(ByVal d As Object, ByVal e As System.EventArgs) Handles NUD_Sl_i.ValueChanged
        Try
            If ChB_SpadyRowne_i.Checked = True Then
                ' IsLoading is raised while the three copies are assigned, so those assignments
                ' count as changes made by code. The handlers they fire do nothing anyway while
                ' the box is checked.
                SettingsExport.SettingsExporter.IsLoading = True
                NUD_Sg_i.Value = NUD_Sl_i.Value
                NUD_Sd_i.Value = NUD_Sl_i.Value
                NUD_Sp_i.Value = NUD_Sl_i.Value
                NUD_Sg_i.Enabled = False
                NUD_Sd_i.Enabled = False
                NUD_Sp_i.Enabled = False
                ' Clearing the flag here means that when the box is checked, the redraw below
                ' always runs. When the box is unchecked, the flag keeps whatever value it had on
                ' entry.
                SettingsExport.SettingsExporter.IsLoading = False
            End If
            ' The print area is recalculated on every left-bleed change, whether or not the bleeds
            ' are linked.
            SettingsExport.SettingsExporter.RecalculatePrintArea()

            ' Skipping the redraw while IsLoading is set stops a bulk load of settings from
            ' redrawing the preview once per field.
            If SettingsExport.SettingsExporter.IsLoading = False Then
                Rysuj_ctp(False)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Top, bottom and right share the same rules. They act only outside gripper single mode and
    ''' only when the bleeds are not linked. When linked, the left handler has already recalculated
    ''' and redrawn, so each mirrored assignment returns at once instead of repeating that work
    ''' three times.
    ''' </summary>
    Private Sub OnBleedRightIChanged(ByVal d As Object, ByVal e As System.EventArgs) Handles NUD_Sp_i.ValueChanged
        Try
            If App.Geometry.ImpositionState.IsGripperSingleMode = False Then
                If ChB_SpadyRowne_i.Checked = False Then
                    SettingsExport.SettingsExporter.RecalculatePrintArea()
                End If
                ' Redraws only for a user edit. A value set while IsLoading is true still updates
                ' the print area but not the preview.
                If ChB_SpadyRowne_i.Checked = False And SettingsExport.SettingsExporter.IsLoading = False Then
                    Rysuj_ctp(False)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same gating as the right bleed: no effect in gripper single mode or while the bleeds are
    ''' linked.
    ''' </summary>
    Private Sub OnBleedTopIChanged(ByVal d As Object, ByVal e As System.EventArgs) Handles NUD_Sg_i.ValueChanged
        Try
            If App.Geometry.ImpositionState.IsGripperSingleMode = False Then
                If ChB_SpadyRowne_i.Checked = False Then
                    SettingsExport.SettingsExporter.RecalculatePrintArea()
                End If
                If ChB_SpadyRowne_i.Checked = False And SettingsExport.SettingsExporter.IsLoading = False Then
                    Rysuj_ctp(False)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same gating as the right bleed: no effect in gripper single mode or while the bleeds are
    ''' linked.
    ''' </summary>
    Private Sub OnBleedBottomIChanged(ByVal d As Object, ByVal e As System.EventArgs) Handles NUD_Sd_i.ValueChanged
        Try
            If App.Geometry.ImpositionState.IsGripperSingleMode = False Then
                If ChB_SpadyRowne_i.Checked = False Then
                    SettingsExport.SettingsExporter.RecalculatePrintArea()
                End If
                If ChB_SpadyRowne_i.Checked = False And SettingsExport.SettingsExporter.IsLoading = False Then
                    Rysuj_ctp(False)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Opens the path stored in the current row of tabela through the shell, using a verb taken
    ''' from the string table.
    ''' </summary>
    Private Sub OpenSelectedSheetFile(ByVal d As Object, ByVal e As System.EventArgs) Handles Item_OtworzAcrobat.Click
        Dim P As New System.Diagnostics.ProcessStartInfo
        P.Verb = StringTable.StringTable.LookupString(144472)
        P.WindowStyle = ProcessWindowStyle.Normal
        ' Shell execution is required for the Verb to be used and for a document path to open in
        ' its associated application.
        P.UseShellExecute = True


        Try
            ' Column index 6 is the seventh column. If there is no current row, or the path cannot
            ' be started, the exception falls through to the message below.
            P.FileName = tabela.Item(6, tabela.CurrentRow.Index).Value
            System.Diagnostics.Process.Start(P)
        Catch ex As Exception

            ' The error text is built from resource strings and string-table entries, with the
            ' current PagesPerSheet value placed between them.
            SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & StringTable.StringTable.LookupString(41552) & App.Geometry.ImpositionState.PagesPerSheet & StringTable.StringTable.LookupString(44406) & My.Resources.ResourceStrings.txtBlad_wyswietlania1, My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
        End Try
    End Sub
#End Region

#Region "KOLORY"
    ''' <summary>
    ''' Recolours the form from two settings. Zestaw chooses the accent (1 blue, 2 orange) and
    ''' KolorInterfejsu chooses the background (1 black, 2 white, 3 silver). The form colours are
    ''' set first, because DGW_Arkusze and the collapsed panels later copy Me.BackColor.
    ''' </summary>
    Public Sub ZamienKoloryInterfejsu()


        ' Only the values 1 and 2 change the PDF progress colours. Any other Zestaw value leaves
        ' the previous ChunkColor in place.
        If My.Settings.Zestaw = 2 Then
            CP_FilePDF_i.ChunkColor = ColorOrange
        End If
        If My.Settings.Zestaw = 1 Then
            CP_FilePDF_i.ChunkColor = ColorBlue
        End If
        If My.Settings.Zestaw = 2 Then
            CP_FilePDF_m.ChunkColor = ColorOrange
        End If
        If My.Settings.Zestaw = 1 Then
            CP_FilePDF_m.ChunkColor = ColorBlue
        End If
        ' Background and text colours come in pairs: black with white text, white with black text,
        ' or silver with black text. An unlisted value keeps the current colours.
        Select Case My.Settings.KolorInterfejsu
            Case 1
                Me.BackColor = ColorBlack
                Me.ForeColor = ColorWhite
            Case 2
                Me.BackColor = ColorWhite
                Me.ForeColor = ColorBlack
            Case 3
                Me.BackColor = ColorSilver
                Me.ForeColor = ColorBlack
        End Select
        ' Receives the form after its colours have been set for the chosen background.
        SettingsExport.SettingsExporter.ApplyButtonTheme(Me)



        ' btn_Dodatkowe is set to white text in every case here. The Zestaw blocks below overwrite
        ' that colour: black for orange, white for blue.
        Select Case My.Settings.KolorInterfejsu
            Case 1
                DataGridView_Skladka_M.BackgroundColor = ColorBlack
                Bar1.BackColor = ColorBlack
                LabelX_Status.ForeColor = ColorWhite
                Label_nazwa.ForeColor = ColorWhite
                btn_Dodatkowe.ForeColor = ColorWhite
                btn_Dodatkowe.HotForeColor = ColorWhite
                btn_Dodatkowe.Checked = True
                Lbl_StatusLicencji.ForeColor = ColorWhite
                EduLabelItem.ForeColor = ColorWhite
                lbl_Trial.ForeColor = ColorWhite
            Case 2
                DataGridView_Skladka_M.BackgroundColor = ColorWhite
                Bar1.BackColor = ColorWhite
                LabelX_Status.ForeColor = ColorBlack
                Label_nazwa.ForeColor = ColorBlack
                btn_Dodatkowe.ForeColor = ColorWhite
                btn_Dodatkowe.HotForeColor = ColorWhite
                btn_Dodatkowe.Checked = True
                Lbl_StatusLicencji.ForeColor = ColorBlack
                EduLabelItem.ForeColor = ColorBlack
                lbl_Trial.ForeColor = ColorBlack
            Case 3
                DataGridView_Skladka_M.BackgroundColor = ColorSilver
                Bar1.BackColor = ColorSilver
                LabelX_Status.ForeColor = ColorBlack
                Label_nazwa.ForeColor = ColorBlack
                btn_Dodatkowe.ForeColor = ColorWhite
                btn_Dodatkowe.HotForeColor = ColorWhite
                btn_Dodatkowe.Checked = True
                Lbl_StatusLicencji.ForeColor = ColorBlack
                EduLabelItem.ForeColor = ColorBlack
                lbl_Trial.ForeColor = ColorBlack
        End Select

        ' A flat colour table with a transparent background lets this button show whatever is
        ' painted behind it.
        ButtonX_ZapiszDomyslnySchematFalcowania.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        ButtonX_ZapiszDomyslnySchematFalcowania.BackColor = Color.Transparent


        ' This is the only accent choice that uses Else. Any Zestaw other than 1, not just 2,
        ' gives the orange toggle with black text.
        If My.Settings.Zestaw = 1 Then

            RB_TrybOffsetowy.OffBackColor = ColorBlue
            RB_TrybOffsetowy.OnBackColor = ColorBlue

            RB_TrybOffsetowy.OffTextColor = Color.White
            RB_TrybOffsetowy.OnTextColor = Color.White

        Else

            RB_TrybOffsetowy.OffBackColor = ColorOrange
            RB_TrybOffsetowy.OnBackColor = ColorOrange

            RB_TrybOffsetowy.OffTextColor = Color.Black
            RB_TrybOffsetowy.OnTextColor = Color.Black

        End If


        ' The two states of ButtonX_CO always use both accents, whatever the chosen set, so on and
        ' off stay distinguishable.
        ButtonX_CO.OffBackColor = ColorBlue
        ButtonX_CO.OnBackColor = ColorOrange
        ' The sheet grid blends with the form background. Only the selected cells take the accent
        ' colour.
        DGW_Arkusze.BackgroundColor = Me.BackColor
        DGW_Arkusze.DefaultCellStyle.BackColor = Me.BackColor
        If My.Settings.Zestaw = 2 Then

            DGW_Arkusze.DefaultCellStyle.SelectionBackColor = ColorOrange
        End If
        If My.Settings.Zestaw = 1 Then

            DGW_Arkusze.DefaultCellStyle.SelectionBackColor = ColorBlue
        End If
        ' Orange set. Titles and glyphs use black text for contrast on the orange fill.
        If My.Settings.Zestaw = 2 Then


            exp_OpcjeWykonczeniowe.Style.BackColor1.Color = ColorOrange
            exp_OpcjeWykonczeniowe.Style.BackColor2.Color = ColorOrange
            exp_OpcjeWykonczeniowe.TitleStyle.BackColor1.Color = ColorOrange
            exp_OpcjeWykonczeniowe.TitleStyle.BackColor2.Color = ColorOrange
            exp_OpcjeWykonczeniowe.TitleStyle.ForeColor.Color = Color.Black

            ' A panel takes the accent only if it is expanded at the time of this call. Otherwise
            ' it takes the form background. A panel opened or closed later keeps its old colour
            ' until this method runs again.
            If exp_OpcjeDodatkowe_I.Expanded = True Then
                exp_OpcjeDodatkowe_I.Style.BackColor1.Color = ColorOrange
                exp_OpcjeDodatkowe_I.Style.BackColor2.Color = ColorOrange
            Else
                exp_OpcjeDodatkowe_I.Style.BackColor1.Color = Me.BackColor
                exp_OpcjeDodatkowe_I.Style.BackColor2.Color = Me.BackColor
            End If
            If DiesExpandablePanel.Expanded = True Then
                DiesExpandablePanel.Style.BackColor1.Color = ColorOrange
                DiesExpandablePanel.Style.BackColor2.Color = ColorOrange
            Else
                DiesExpandablePanel.Style.BackColor1.Color = Me.BackColor
                DiesExpandablePanel.Style.BackColor2.Color = Me.BackColor
            End If
            If exp_PlytyPapieryOffset_I.Expanded = True Then
                exp_PlytyPapieryOffset_I.Style.BackColor1.Color = ColorOrange
                exp_PlytyPapieryOffset_I.Style.BackColor2.Color = ColorOrange
            Else
                exp_PlytyPapieryOffset_I.Style.BackColor1.Color = Me.BackColor
                exp_PlytyPapieryOffset_I.Style.BackColor2.Color = Me.BackColor
            End If
            If exp_PrzesunieciePolaZadruku_I.Expanded = True Then
                exp_PrzesunieciePolaZadruku_I.Style.BackColor1.Color = ColorOrange
                exp_PrzesunieciePolaZadruku_I.Style.BackColor2.Color = ColorOrange
            Else
                exp_PrzesunieciePolaZadruku_I.Style.BackColor1.Color = Me.BackColor
                exp_PrzesunieciePolaZadruku_I.Style.BackColor2.Color = Me.BackColor
            End If


            ' The four direction items and both brand circles get an orange fill with black
            ' glyphs.
            itemTop.CircularBackColor = ColorOrange
            itemLeft.CircularBackColor = ColorOrange
            itemBottom.CircularBackColor = ColorOrange
            itemRight.CircularBackColor = ColorOrange

            itemTop.CircularForeColor = Color.Black
            itemLeft.CircularForeColor = Color.Black
            itemBottom.CircularForeColor = Color.Black
            itemRight.CircularForeColor = Color.Black
            BrandC.CircularBackColor = ColorOrange
            BrandB.CircularBackColor = ColorOrange

            BrandC.CircularForeColor = Color.Black
            BrandB.CircularForeColor = Color.Black

            ' Start-menu entries and the extra-options button switch to black text on the orange
            ' set.
            ButtonItem_NowaImpozycja2.ForeColor = Color.Black
            Button_WczytajPDF3.ForeColor = Color.Black
            ButtonItem_WczytajUstawienia2.ForeColor = Color.Black
            ButtonItem_ZapiszUstawienia2.ForeColor = Color.Black
            ButtonItem_ZapiszUstawieniaJako2.ForeColor = Color.Black
            ButtonItem_ZamknijProgram2.ForeColor = Color.Black

            Office2007StartButton1.ForeColor = Color.Black
            btn_Dodatkowe.ForeColor = Color.Black

        End If

        ' Blue set. It mirrors the orange block with a blue fill and white text.
        If My.Settings.Zestaw = 1 Then
            exp_OpcjeWykonczeniowe.Style.BackColor1.Color = ColorBlue
            exp_OpcjeWykonczeniowe.Style.BackColor2.Color = ColorBlue

            exp_OpcjeWykonczeniowe.TitleStyle.BackColor1.Color = ColorBlue
            exp_OpcjeWykonczeniowe.TitleStyle.BackColor2.Color = ColorBlue
            exp_OpcjeWykonczeniowe.TitleStyle.ForeColor.Color = Color.White


            If exp_OpcjeDodatkowe_I.Expanded = True Then
                exp_OpcjeDodatkowe_I.Style.BackColor1.Color = ColorBlue
                exp_OpcjeDodatkowe_I.Style.BackColor2.Color = ColorBlue
            Else
                exp_OpcjeDodatkowe_I.Style.BackColor1.Color = Me.BackColor
                exp_OpcjeDodatkowe_I.Style.BackColor2.Color = Me.BackColor
            End If
            If DiesExpandablePanel.Expanded = True Then
                DiesExpandablePanel.Style.BackColor1.Color = ColorBlue
                DiesExpandablePanel.Style.BackColor2.Color = ColorBlue
            Else
                DiesExpandablePanel.Style.BackColor1.Color = Me.BackColor
                DiesExpandablePanel.Style.BackColor2.Color = Me.BackColor
            End If
            If exp_PlytyPapieryOffset_I.Expanded = True Then
                exp_PlytyPapieryOffset_I.Style.BackColor1.Color = ColorBlue
                exp_PlytyPapieryOffset_I.Style.BackColor2.Color = ColorBlue

            Else
                exp_PlytyPapieryOffset_I.Style.BackColor1.Color = Me.BackColor
                exp_PlytyPapieryOffset_I.Style.BackColor2.Color = Me.BackColor
            End If
            If exp_PrzesunieciePolaZadruku_I.Expanded = True Then
                exp_PrzesunieciePolaZadruku_I.Style.BackColor1.Color = ColorBlue
                exp_PrzesunieciePolaZadruku_I.Style.BackColor2.Color = ColorBlue
            Else
                exp_PrzesunieciePolaZadruku_I.Style.BackColor1.Color = Me.BackColor
                exp_PrzesunieciePolaZadruku_I.Style.BackColor2.Color = Me.BackColor
            End If

            itemLeft.CircularBackColor = ColorBlue
            itemTop.CircularBackColor = ColorBlue
            itemBottom.CircularBackColor = ColorBlue
            itemRight.CircularBackColor = ColorBlue

            itemTop.CircularForeColor = Color.White
            itemLeft.CircularForeColor = Color.White
            itemBottom.CircularForeColor = Color.White
            itemRight.CircularForeColor = Color.White
            BrandC.CircularBackColor = ColorBlue
            BrandB.CircularBackColor = ColorBlue

            BrandC.CircularForeColor = Color.White
            BrandB.CircularForeColor = Color.White

            ButtonItem_NowaImpozycja2.ForeColor = Color.White
            Button_WczytajPDF3.ForeColor = Color.White
            ButtonItem_WczytajUstawienia2.ForeColor = Color.White
            ButtonItem_ZapiszUstawienia2.ForeColor = Color.White
            ButtonItem_ZapiszUstawieniaJako2.ForeColor = Color.White
            ButtonItem_ZamknijProgram2.ForeColor = Color.White

            Office2007StartButton1.ForeColor = Color.White
            btn_Dodatkowe.ForeColor = Color.White
        End If
        ' The radial menu border follows CP_FilePDF_i.ChunkColor as set at the top. If Zestaw is
        ' neither 1 nor 2, the border keeps the earlier accent.
        rm_Marki.BackColor = Color.Transparent
        rm_Marki.Colors.RadialMenuButtonBorder = CP_FilePDF_i.ChunkColor
        sb_PrzetworzPloterownica.OnBackColor = Color.DarkRed
        sb_PrzetworzPloterownica.OnTextColor = Color.White
        ' Invalidate queues a repaint of the whole form so the new colours appear. The transparent
        ' background of rm_Marki is assigned again after it.
        Me.Invalidate()
        rm_Marki.BackColor = Color.Transparent

        ' Focus moves to ButtonX_CO, and Przenumeruj runs only after every colour has been
        ' applied.
        ButtonX_CO.Focus()

        Przenumeruj()

    End Sub

#End Region

    ''' <summary>
    ''' Runs the wizard chooser as a modal dialog and then reads its result. On OK, the active sheet
    ''' index and the number of columns in DGW_Arkusze are stored before InicjacjaKreatora runs.
    ''' Both execute buttons are then disabled and the preview is redrawn with True. On Cancel,
    ''' gripper single mode is turned off and the print area is recalculated before redrawing. Any
    ''' other result changes nothing.
    ''' </summary>
    Private Sub StartNewImpositionWizard(ByVal d As Object, ByVal e As System.EventArgs) Handles Kreator_Start.Click
        My.Forms.Form_WyborKreatora.ShowDialog()
        If My.Forms.Form_WyborKreatora.DialogResult = Windows.Forms.DialogResult.OK Then
            ' These two values must be in KeyHandling.SheetData before InicjacjaKreatora is
            ' called.
            KeyHandling.SheetData.Typ = App.Geometry.ImpositionState.ActiveSheetIndex
            KeyHandling.SheetData.ArkuszyDoWykonania = DGW_Arkusze.ColumnCount

            InicjacjaKreatora()
            ButtonX3_WykonajImpozycje.Enabled = False
            ButtonX3_WykonajImpozycje_I.Enabled = False
            Rysuj_ctp(True)
        End If
        ' Turning gripper single mode off re-enables the top, bottom and right bleed handlers
        ' above. The print area is then recalculated to match.
        If My.Forms.Form_WyborKreatora.DialogResult = Windows.Forms.DialogResult.Cancel Then
            App.Geometry.ImpositionState.IsGripperSingleMode = False
            SettingsExport.SettingsExporter.RecalculatePrintArea()
            Rysuj_ctp(True)
        End If

    End Sub

    ''' <summary>
    ''' Releasing F4, F3, F2, Shift or F9 clears the KeyHandling flag tied to that key. Any other
    ''' key leaves the flags as they are.
    ''' </summary>
    Private Sub ResetKeyStateOnKeyUp(ByVal d As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If (e.KeyCode = Keys.F4) Then
            KeyHandling.SheetData.Wydruk_PDF = False
        End If
        If (e.KeyCode = Keys.F3) Then
            KeyHandling.SheetData.Wydruk_PDF_LokalnieWczytane = False
        End If
        If (e.KeyCode = Keys.F2) Then
            KeyHandling.SheetData.Wydruk_GrubyPapier = False
        End If
        If (e.KeyCode = Keys.ShiftKey) Then
            KeyHandling.SheetData.Debuger = False
        End If
        If (e.KeyCode = Keys.F9) Then
            KeyHandling.SheetData.Wydruk_CO = False
        End If


        ' The status text is rebuilt on every key release. Its prefix depends on whether Debuger
        ' is still set, and the version setting is placed between two string-table entries.
        If KeyHandling.SheetData.Debuger = True Then
            Me.LabelX_Status.Text = StringTable.StringTable.LookupString(143668) & My.Settings.Version & StringTable.StringTable.LookupString(39978)
        Else
            Me.LabelX_Status.Text = StringTable.StringTable.LookupString(143704) & My.Settings.Version & StringTable.StringTable.LookupString(39978)
        End If
    End Sub

End Class
End Namespace
