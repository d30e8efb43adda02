' Builds output and template file names for one sheet and stores them in ImpositionState, and
' handles this progress form's placement, the visibility of its LabelESC, and what happens when it
' closes. Okresl_nazwe_pliku_solo starts from the folder and base name of the path in
' ImpositionState.LastErrorCode, then appends signature and sheet numbers, a side marker and
' LanguageCode. Which parts are used depends on ActiveSourceTab, ErrorLevelSetting and main-form
' checkboxes. The result goes to OutputDirectory, TemplateName and ProductCode.
' PositionFormOnScreen saves ErrorLevelSetting into ReplaceText, and RestoreMainForm writes it
' back, so the first must run before the second.
Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits Form

    Public Sub Okresl_nazwe_pliku_solo(oznaczenie_skladki As String, nr_skladki_txt As String, nr_arkusza_solo_txt As String, LicznikKompletow As Integer, aktualna As Integer, strona_arkusza As String)
        Dim Nazwa_pliku As String = ""

        Nazwa_pliku = System.IO.Path.GetDirectoryName(App.Geometry.ImpositionState.LastErrorCode)

        If SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
            If Form_LaczeniePlikow.ChB_A.Checked And Form_Glowna.ButtonX_Jednostronny.Checked Then
                Nazwa_pliku = System.IO.Path.GetDirectoryName(App.Geometry.ImpositionState.LastErrorCode)
            End If

            If Form_LaczeniePlikow.ChB_A.Checked And (Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked Or Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked) And Not Form_Glowna.ChB_Cyfra_DodajParzysta.Value Then
                Nazwa_pliku = System.IO.Path.GetDirectoryName(App.Geometry.ImpositionState.LastErrorCode)
            End If
        End If

        If SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
            ' The cell is read by a looked-up column name at row _signatureRowIndex and compared
            ' as a string. Only this branch and the next read ChB_Cyfra_DodajParzysta, and they
            ' test opposite values, so at most one of them runs.
            If Form_LaczeniePlikow.ChB_A.Checked And CStr(Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(77348), _signatureRowIndex).Value) = StringTable.StringTable.LookupString(77364) And Form_Glowna.ChB_Cyfra_DodajParzysta.Value Then
                Nazwa_pliku = SettingsExport.SettingsExporter.BasePath + StringTable.StringTable.LookupString(73234)
            End If
            If Form_LaczeniePlikow.ChB_A.Checked And CStr(Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(77348), _signatureRowIndex).Value) = StringTable.StringTable.LookupString(77364) And Not Form_Glowna.ChB_Cyfra_DodajParzysta.Value Then
                Nazwa_pliku = System.IO.Path.GetDirectoryName(App.Geometry.ImpositionState.LastErrorCode)
            End If
        End If

        If App.Geometry.ImpositionState.IsDuplexSheet Then
            Nazwa_pliku = System.IO.Path.GetDirectoryName(App.Geometry.ImpositionState.LastErrorCode)
        End If


        If SettingsExport.SettingsExporter.RecentCount = 1 Then
            Nazwa_pliku = System.IO.Path.GetDirectoryName(App.Geometry.ImpositionState.LastErrorCode)
        End If

        ' LanguageCode is only overwritten under these three conditions. Otherwise it keeps
        ' whatever it held before, and that is still appended to every name built below.
        If SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) And Imposition.LayoutCalculator.ForceSecondaryGrid Then
            SettingsExport.SettingsExporter.LanguageCode = StringTable.StringTable.LookupString(112354)
        End If

        If SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) And SettingsExport.SettingsExporter.ErrorLevelSetting = StringTable.StringTable.LookupString(111862) Then
            SettingsExport.SettingsExporter.LanguageCode = StringTable.StringTable.LookupString(112354)
        End If

        If SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) And SettingsExport.SettingsExporter.ErrorLevelSetting = StringTable.StringTable.LookupString(111748) Then
            SettingsExport.SettingsExporter.LanguageCode = StringTable.StringTable.LookupString(112354)
        End If

        Dim Nazwa_arkusza_solo As String = ""

        ' Only this tab sets fraza2. The other tab's names later in the method append whatever
        ' fraza2 last held.
        If SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
            ' The three branches differ only in the side part of the name. They append
            ' strona_arkusza, then CStr(aktualna), then nothing. The last two also strip a third
            ' looked-up substring from the sheet number.
            If strona_arkusza <> StringTable.StringTable.LookupString(77364) Then
                If Form_Opcje.SB_fraza2.Value = True Then
                    fraza2 = StringTable.StringTable.LookupString(64308) + oznaczenie_skladki
                Else
                    fraza2 = ""
                End If

                nr_skladki_txt = nr_skladki_txt.Replace(StringTable.StringTable.LookupString(44386), "")
                nr_skladki_txt = nr_skladki_txt.Replace(StringTable.StringTable.LookupString(39978), "")
                nr_arkusza_solo_txt = nr_arkusza_solo_txt.Replace(StringTable.StringTable.LookupString(44386), "")
                nr_arkusza_solo_txt = nr_arkusza_solo_txt.Replace(StringTable.StringTable.LookupString(39978), "")

                ' Example: with nr_skladki_txt "3", nr_arkusza_solo_txt "2" and strona_arkusza
                ' "B", the middle of the name reads 3, then the upper-cased first letter of
                ' txtArkusz, then 2, then lower-cased txtS, then B, then LanguageCode and the
                ' closing suffix.
                App.Geometry.ImpositionState.OutputDirectory = Nazwa_pliku & StringTable.StringTable.LookupString(43462) & System.IO.Path.GetFileNameWithoutExtension(App.Geometry.ImpositionState.LastErrorCode) & fraza2 & StringTable.StringTable.LookupString(64308) & nr_skladki_txt & Strings.Left(My.Resources.ResourceStrings.txtArkusz, 1).ToUpper & nr_arkusza_solo_txt & My.Resources.ResourceStrings.txtS.ToLower & strona_arkusza & SettingsExport.SettingsExporter.LanguageCode & StringTable.StringTable.LookupString(43468)
            ElseIf Form_Glowna.ChB_Cyfra_DodajParzysta.Enabled And Form_Glowna.ChB_Cyfra_DodajParzysta.Value Then
                If Form_Opcje.SB_fraza2.Value = True Then
                    fraza2 = StringTable.StringTable.LookupString(64308) + oznaczenie_skladki
                Else
                    fraza2 = ""
                End If

                nr_skladki_txt = nr_skladki_txt.Replace(StringTable.StringTable.LookupString(44386), "")
                nr_skladki_txt = nr_skladki_txt.Replace(StringTable.StringTable.LookupString(39978), "")
                nr_arkusza_solo_txt = nr_arkusza_solo_txt.Replace(StringTable.StringTable.LookupString(44386), "")
                nr_arkusza_solo_txt = nr_arkusza_solo_txt.Replace(StringTable.StringTable.LookupString(39978), "")
                nr_arkusza_solo_txt = nr_arkusza_solo_txt.Replace(StringTable.StringTable.LookupString(39972), "")


                App.Geometry.ImpositionState.OutputDirectory = Nazwa_pliku & StringTable.StringTable.LookupString(43462) & System.IO.Path.GetFileNameWithoutExtension(App.Geometry.ImpositionState.LastErrorCode) & fraza2 & StringTable.StringTable.LookupString(64308) & nr_skladki_txt & Strings.Left(My.Resources.ResourceStrings.txtArkusz, 1).ToUpper & nr_arkusza_solo_txt & My.Resources.ResourceStrings.txtS.ToLower & CStr(aktualna) & SettingsExport.SettingsExporter.LanguageCode & StringTable.StringTable.LookupString(43468)
            Else
                If Form_Opcje.SB_fraza2.Value = True Then
                    fraza2 = StringTable.StringTable.LookupString(64308) + oznaczenie_skladki
                Else
                    fraza2 = ""
                End If

                nr_skladki_txt = nr_skladki_txt.Replace(StringTable.StringTable.LookupString(44386), "")
                nr_skladki_txt = nr_skladki_txt.Replace(StringTable.StringTable.LookupString(39978), "")
                nr_arkusza_solo_txt = nr_arkusza_solo_txt.Replace(StringTable.StringTable.LookupString(44386), "")
                nr_arkusza_solo_txt = nr_arkusza_solo_txt.Replace(StringTable.StringTable.LookupString(39978), "")
                nr_arkusza_solo_txt = nr_arkusza_solo_txt.Replace(StringTable.StringTable.LookupString(39972), "")

                App.Geometry.ImpositionState.OutputDirectory = Nazwa_pliku & StringTable.StringTable.LookupString(43462) & System.IO.Path.GetFileNameWithoutExtension(App.Geometry.ImpositionState.LastErrorCode) & fraza2 & StringTable.StringTable.LookupString(64308) & nr_skladki_txt & Strings.Left(My.Resources.ResourceStrings.txtArkusz, 1).ToUpper & nr_arkusza_solo_txt & SettingsExport.SettingsExporter.LanguageCode & StringTable.StringTable.LookupString(43468)
            End If

            App.Geometry.ImpositionState.TemplateName = System.IO.Path.GetDirectoryName(App.Geometry.ImpositionState.LastErrorCode) & StringTable.StringTable.LookupString(43462) & System.IO.Path.GetFileNameWithoutExtension(App.Geometry.ImpositionState.LastErrorCode) & fraza2 & StringTable.StringTable.LookupString(64308) & nr_skladki_txt & Strings.Left(My.Resources.ResourceStrings.txtArkusz, 1).ToUpper & nr_arkusza_solo_txt & SettingsExport.SettingsExporter.LanguageCode & StringTable.StringTable.LookupString(43468)



        End If


        If SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then

            If SettingsExport.SettingsExporter.ErrorLevelSetting = StringTable.StringTable.LookupString(111610) Or SettingsExport.SettingsExporter.ErrorLevelSetting = StringTable.StringTable.LookupString(111862) Or SettingsExport.SettingsExporter.ErrorLevelSetting = StringTable.StringTable.LookupString(111772) Then


                ' Full duplex always adds the sheet suffix. Partial duplex adds it only when
                ' ChB_Cyfra_DodajParzysta is both enabled and set; otherwise the value from this
                ' If/Else stands.
                If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked Or Form_Glowna.ButtonX_DwustronnyPelnyC.Checked Then
                    Nazwa_arkusza_solo = My.Resources.ResourceStrings.txtS.ToLower & CStr(aktualna)
                Else
                    Nazwa_arkusza_solo = ""
                End If

                If Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked Or Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked Then
                    If Form_Glowna.ChB_Cyfra_DodajParzysta.Enabled And Form_Glowna.ChB_Cyfra_DodajParzysta.Value Then
                        Nazwa_arkusza_solo = My.Resources.ResourceStrings.txtS.ToLower & CStr(aktualna)
                    End If
                End If

            End If

            ' These settings decide the suffix from KeyHandling.SheetData flags rather than from
            ' the main-form buttons. Any other ErrorLevelSetting leaves Nazwa_arkusza_solo empty.
            If SettingsExport.SettingsExporter.ErrorLevelSetting = StringTable.StringTable.LookupString(25860) Or SettingsExport.SettingsExporter.ErrorLevelSetting = StringTable.StringTable.LookupString(111748) Then


                If KeyHandling.SheetData.DoubleSided Or KeyHandling.SheetData.Mirrored Then
                    Nazwa_arkusza_solo = My.Resources.ResourceStrings.txtS.ToLower & CStr(aktualna)
                Else
                    Nazwa_arkusza_solo = ""
                End If

                If KeyHandling.SheetData.PartialDoubleSided Or KeyHandling.SheetData.PartialMirrored Then
                    If Form_Glowna.ChB_Cyfra_DodajParzysta.Enabled And Form_Glowna.ChB_Cyfra_DodajParzysta.Value Then
                        Nazwa_arkusza_solo = My.Resources.ResourceStrings.txtS.ToLower & CStr(aktualna)
                    End If
                End If
            End If

            ' In duplex print, when SB_PytajONazwe2 is off and gripper single mode is off, the
            ' base name comes from the page returned by StronaNaPierwszymZajetymUzytyku for the
            ' active sheet instead of from LastErrorCode.
            If SettingsExport.SettingsExporter.IsDuplexPrint And (Form_Glowna.SB_PytajONazwe2.Value = False) And App.Geometry.ImpositionState.IsGripperSingleMode = False Then


                App.Geometry.ImpositionState.OutputDirectory = Nazwa_pliku & StringTable.StringTable.LookupString(43462) & System.IO.Path.GetFileNameWithoutExtension(StronaNaPierwszymZajetymUzytyku(App.Geometry.ImpositionState.ActiveSheetIndex)) & fraza2 & StringTable.StringTable.LookupString(64308) & Strings.Left(My.Resources.ResourceStrings.txtArkusz, 1).ToUpper & LicznikKompletow & Nazwa_arkusza_solo & SettingsExport.SettingsExporter.LanguageCode & StringTable.StringTable.LookupString(43468)
                ' The template name drops Nazwa_arkusza_solo, so every side of one set shares a
                ' template name.
                App.Geometry.ImpositionState.TemplateName = Nazwa_pliku & StringTable.StringTable.LookupString(43462) & System.IO.Path.GetFileNameWithoutExtension(StronaNaPierwszymZajetymUzytyku(App.Geometry.ImpositionState.ActiveSheetIndex)) & fraza2 & StringTable.StringTable.LookupString(64308) & Strings.Left(My.Resources.ResourceStrings.txtArkusz, 1).ToUpper & LicznikKompletow & SettingsExport.SettingsExporter.LanguageCode & StringTable.StringTable.LookupString(43468)


            Else


                App.Geometry.ImpositionState.OutputDirectory = Nazwa_pliku & StringTable.StringTable.LookupString(43462) & System.IO.Path.GetFileNameWithoutExtension(App.Geometry.ImpositionState.LastErrorCode) & fraza2 & StringTable.StringTable.LookupString(64308) & Strings.Left(My.Resources.ResourceStrings.txtArkusz, 1).ToUpper & LicznikKompletow & Nazwa_arkusza_solo & SettingsExport.SettingsExporter.LanguageCode & StringTable.StringTable.LookupString(43468)
                App.Geometry.ImpositionState.TemplateName = Nazwa_pliku & StringTable.StringTable.LookupString(43462) & System.IO.Path.GetFileNameWithoutExtension(App.Geometry.ImpositionState.LastErrorCode) & fraza2 & StringTable.StringTable.LookupString(64308) & Strings.Left(My.Resources.ResourceStrings.txtArkusz, 1).ToUpper & LicznikKompletow & SettingsExport.SettingsExporter.LanguageCode & StringTable.StringTable.LookupString(43468)

            End If

        End If


        ' ProductCode mirrors OutputDirectory. If ActiveSourceTab matched neither looked-up tab,
        ' both keep the value from an earlier call.
        App.Geometry.ImpositionState.ProductCode = App.Geometry.ImpositionState.OutputDirectory

    End Sub

    Private Sub PositionFormOnScreen(sender As Object, e As EventArgs)
        ' The current ErrorLevelSetting is stored here so that RestoreMainForm can put it back
        ' when the form closes.
        SettingsExport.SettingsExporter.ReplaceText = SettingsExport.SettingsExporter.ErrorLevelSetting

        ' While a project is being loaded or settings reset, the ESC hint and the window's control
        ' box are hidden.
        If Wczytywanie_projektu Or Resetowanie_ustawien Then
            LabelESC.Visible = False
            Me.ControlBox = False
        Else
            LabelESC.Visible = True
            Me.ControlBox = True
        End If

        ' The form is anchored to the bottom-right of the working area of the screen that holds
        ' Viewer1I. For example, with a working area at X 1920 and 1920 wide, a 300-wide form gets
        ' Left 1920 - 300 + 1920 = 3540.
        Me.Left = Screen.FromControl(Form_Glowna.Viewer1I).WorkingArea.Width - Me.Width + Screen.FromControl(Form_Glowna.Viewer1I).WorkingArea.X
        Me.Top = Screen.FromControl(Form_Glowna.Viewer1I).WorkingArea.Height - Me.Height + Screen.FromControl(Form_Glowna.Viewer1I).WorkingArea.Y
    End Sub

    ''' <summary>
    ''' Later checks win, so when loading or resetting is set alongside executing or saving, the
    ''' label ends up hidden. If no flag is set, visibility is left unchanged.
    ''' </summary>
    Private Sub ShowEscLabelWhileBusy(sender As Object, e As EventArgs)
        If Wykonywanie_projektu = True Then
            LabelESC.Visible = True
        End If

        If Zapisywanie_projektu = True Then
            LabelESC.Visible = True
        End If

        If Wczytywanie_projektu = True Then
            LabelESC.Visible = False
        End If

        If Resetowanie_ustawien = True Then
            LabelESC.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Every flag leads to the same result, so the label is hidden whenever any of the four flags
    ''' is set and left as is otherwise.
    ''' </summary>
    Private Sub HideEscLabel(sender As Object, e As EventArgs)

        If Wykonywanie_projektu = True Then
            LabelESC.Visible = False
        End If

        If Zapisywanie_projektu = True Then
            LabelESC.Visible = False
        End If

        If Wczytywanie_projektu = True Then
            LabelESC.Visible = False
        End If

        If Resetowanie_ustawien = True Then
            LabelESC.Visible = False
        End If

    End Sub

    Private Sub RestoreMainForm(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)

        Imposition.LayoutCalculator.ForceSecondaryGrid = False

        SettingsExport.SettingsExporter.ErrorLevelSetting = SettingsExport.SettingsExporter.ReplaceText
        GenerowanieFinalnejImpozycji = False
        App.Geometry.ImpositionState.IsRotated = True
        Cursor.Current = Cursors.Default
        ' The main form gets back the window state held in FormWindowStateCurrent before it is
        ' shown again.
        Form_Glowna.WindowState = Form_Glowna.FormWindowStateCurrent
        Form_Glowna.Show()


    End Sub
End Class
End Namespace
