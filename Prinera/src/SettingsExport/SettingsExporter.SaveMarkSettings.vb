' Saves mark settings from the open forms into semicolon-separated text files under BasePath. Each
' Save method picks a file path, opens a StreamWriter on it and shows a wait cursor. It then hands
' the writer to the matching Write method, which reads values directly from the forms' controls
' and fields, and finally closes the writer. The Write methods need only an open writer, so
' another writer can be passed to them. The Write methods here all emit a bracketed section
' header, then a program version line, then data lines.
Namespace SettingsExport
Partial Module SettingsExporter
#Region "ZAPIS USTAWIEN DO PLIKU"

    ''' <summary>
    ''' Writes three data lines after the header and version. The first holds V1, V2, H1, H2 and the
    ''' nud_PaseryGrubosc2 value. The second holds the zp2 colour fields. The last is the
    ''' ButtonX_ZnacznikiPasery2 checked state on its own line, written as "True" or "False".
    ''' </summary>
    Public Sub WriteBruttoPaserSettings(ByVal d As System.IO.StreamWriter)
        d.WriteLine("[Znaczniki - Brutto Pasowe]")
        ' For example, program version 2.5 gives "Wersja Programu;2;5".
        d.WriteLine("Wersja Programu;" & My.Application.Info.Version.Major & ";" & My.Application.Info.Version.Minor)
        ' Fields are identified only by their position in the line, so any change to their order
        ' changes what each position holds. Only the final value is formatted with
        ' InvariantCulture, which always writes '.' as the decimal separator (0.25 becomes
        ' "0.25"). The other values are converted by the & operator under the current culture.
        d.WriteLine(My.Forms.Znaczniki_BrutPas.V1.Value & ";" & _
                    My.Forms.Znaczniki_BrutPas.V2.Value & ";" & _
                    My.Forms.Znaczniki_BrutPas.H1.Value & ";" & _
                    My.Forms.Znaczniki_BrutPas.H2.Value & ";" & _
                    My.Forms.Znaczniki_BrutPas.nud_PaseryGrubosc2.Value.ToString(System.Globalization.CultureInfo.InvariantCulture))

        ' The spot name's semicolons become "..", so a name like "A;B" is stored as "A..B". This
        ' keeps it from adding an extra field when the line is split on ';'.
        d.WriteLine(My.Forms.Znaczniki_BrutPas.zp2Spot & ";" & _
                    My.Forms.Znaczniki_BrutPas.zp2C & ";" & _
                    My.Forms.Znaczniki_BrutPas.zp2K & ";" & _
                    My.Forms.Znaczniki_BrutPas.zp2M & ";" & _
                    My.Forms.Znaczniki_BrutPas.zp2Y & ";" & _
                    My.Forms.Znaczniki_BrutPas.zp2SpotName.Replace(";", "..") & _
                    ";" & My.Forms.Znaczniki_BrutPas.zp2SpotTinta)

        d.WriteLine(My.Forms.Form_Glowna.ButtonX_ZnacznikiPasery2.Checked)
    End Sub
    ''' <summary>
    ''' When e is False, the fixed file name is used and d is ignored. When e is True, d becomes
    ''' part of the file name. The StreamWriter creates the file or overwrites an existing one.
    ''' </summary>
    Public Sub SaveMarkSettings(ByVal d As Int32, ByVal e As Boolean)
        Dim i As String
        i = BasePath + "znaczniki_brutto_pasowe.inf"
        ' The path is built from string-table entries around d. For example, d = 3 gives BasePath
        ' + entry 145634 + "3" + entry 145480, so each d gets its own file.
        If e = True Then i = BasePath + StringTable.StringTable.LookupString(145634) + CStr(d) + StringTable.StringTable.LookupString(145480)
        ' The writer is created outside the Try, so a failure to open the file reaches the caller
        ' instead of the message dialog.
        Dim k = New System.IO.StreamWriter(i)
        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            WriteBruttoPaserSettings(k)
            Windows.Forms.Cursor.Current = Cursors.Default
        Catch ez As Exception
            ' Any exception raised while writing is reported in a dialog and not rethrown, so the
            ' caller cannot see that the save failed.
            ShowMessageDialog(Global.My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku + StringTable.StringTable.LookupString(161534), Global.My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
        End Try 'end try.
        ' Close flushes the buffered lines and releases the file. It runs both after success and
        ' after a caught exception.
        k.Close()
    End Sub
    ''' <summary>
    ''' Follows the same path-selection and writing pattern as SaveMarkSettings, with its own base
    ''' file name and string-table entries.
    ''' </summary>
    Public Sub SavePaserSettings(ByVal d As Int32, ByVal e As Boolean)
        Dim i As String
        i = BasePath + "znaczniki_pasery.inf"
        If e = True Then i = BasePath + StringTable.StringTable.LookupString(145582) + CStr(d) + StringTable.StringTable.LookupString(145480)
        Dim k = New System.IO.StreamWriter(i)
        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            WritePaserSettings(k)
            Windows.Forms.Cursor.Current = Cursors.Default
        Catch ez As Exception
            ShowMessageDialog(Global.My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku + StringTable.StringTable.LookupString(161576), Global.My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
        End Try 'end try.
        k.Close()
    End Sub
    ''' <summary>
    ''' Writes two data lines. The first holds ExportIndex followed by nine form values. The second
    ''' holds the zp colour fields, with semicolons in zpSpotName replaced by "..".
    ''' </summary>
    Public Sub WritePaserSettings(ByVal d As System.IO.StreamWriter)
        d.WriteLine("[Znaczniki - PASERY]")
        d.WriteLine("Wersja Programu;" & My.Application.Info.Version.Major & ";" & My.Application.Info.Version.Minor)
        ' In the first line, only nud_PaseryGrubosc uses InvariantCulture. The main form's
        ' ButtonX_ZnacznikiPasery checked state sits in the ninth position, as "True" or "False".
        d.WriteLine(ExportIndex & ";" & _
                    My.Forms.Znaczniki_Pasery.nud_PaserySrednica.Value & ";" & _
                    My.Forms.Znaczniki_Pasery.nud_PaseryGrubosc.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ";" & _
                    My.Forms.Znaczniki_Pasery.nud_PaseryLongBok.Value & ";" & _
                    My.Forms.Znaczniki_Pasery.nud_PaseryShortBok.Value & ";" & _
                    My.Forms.Znaczniki_Pasery.sb_PaseryPRZYRogach.Value & ";" & _
                    My.Forms.Znaczniki_Pasery.sb_OdlegloscPaserowWlasna.Value & ";" & _
                    My.Forms.Znaczniki_Pasery.nud_OdlegloscPaserowWlasna.Value & ";" & _
                    My.Forms.Form_Glowna.ButtonX_ZnacznikiPasery.Checked & ";" & _
                    My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value)

        d.WriteLine(My.Forms.Znaczniki_Pasery.zpSpot & ";" & _
                    My.Forms.Znaczniki_Pasery.zpC & ";" & _
                    My.Forms.Znaczniki_Pasery.zpK & ";" & _
                    My.Forms.Znaczniki_Pasery.zpM & ";" & _
                    My.Forms.Znaczniki_Pasery.zpY & ";" & _
                    My.Forms.Znaczniki_Pasery.zpSpotName.Replace(";", "..") & _
                    ";" & My.Forms.Znaczniki_Pasery.zpSpotTinta)

    End Sub
    ''' <summary>
    ''' Uses the same pattern again, writing to znaczniki_sygnatura.inf or to a numbered file built
    ''' from d.
    ''' </summary>
    Public Sub SaveSignatureSettings(ByVal d As Int32, ByVal e As Boolean)
        Dim i As String
        i = BasePath + "znaczniki_sygnatura.inf"
        If e = True Then i = BasePath + StringTable.StringTable.LookupString(145918) + CStr(d) + StringTable.StringTable.LookupString(145480)
        Dim k = New System.IO.StreamWriter(i)
        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            WriteSignatureSettings(k)
            Windows.Forms.Cursor.Current = Cursors.Default
        Catch ez As Exception
            ShowMessageDialog(Global.My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku + StringTable.StringTable.LookupString(161616), Global.My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
        End Try 'end try.
        k.Close()
    End Sub
    ''' <summary>
    ''' Writes the whole signature configuration as one semicolon-separated data line after the
    ''' header and version.
    ''' </summary>
    Public Sub WriteSignatureSettings(ByVal d As System.IO.StreamWriter)
        d.WriteLine("[Znaczniki - Sygnatura]")
        d.WriteLine("Wersja Programu;" & My.Application.Info.Version.Major & ";" & My.Application.Info.Version.Minor)
        ' The line holds eighteen positional fields. These are the colour fields, the checked
        ' state of the main form's signature button, and the Checked values of RadioSg, RadioSd
        ' and RadioSgd as the last three fields. The decimal up-down values are written with
        ' InvariantCulture.
        d.WriteLine(My.Forms.Znaczniki_Sygnatura.SgUpDown.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ";" & _
                    My.Forms.Znaczniki_Sygnatura.zSG_Spot & ";" & _
                    My.Forms.Znaczniki_Sygnatura.zSG_C & ";" & _
                    My.Forms.Znaczniki_Sygnatura.zSG_K & ";" & _
                    My.Forms.Znaczniki_Sygnatura.zSG_M & ";" & _
                    My.Forms.Znaczniki_Sygnatura.zSG_Y & ";" & _
                    My.Forms.Znaczniki_Sygnatura.zSG_SpotName.Replace(";", "..") & _
                    ";" & My.Forms.Znaczniki_Sygnatura.zSG_SpotTinta & ";" & _
                    My.Forms.Znaczniki_Sygnatura.nud_PasekKlejowy.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ";" & _
                    My.Forms.Form_Glowna.ButtonX_ZnacznikiSygnaturaG.Checked & ";" & _
                    My.Forms.Znaczniki_Sygnatura.SB_SygnaturaPolozenieStale.Value & ";" & _
                    My.Forms.Znaczniki_Sygnatura.nud_DlugoscSygnatury.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ";" & _
                    My.Forms.Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ";" & _
                    My.Forms.Znaczniki_Sygnatura.sb_NumerowanieSygnatur.Value & ";" & _
                    My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value & ";" & _
                    My.Forms.Znaczniki_Sygnatura.RadioSg.Checked & ";" & _
                    My.Forms.Znaczniki_Sygnatura.RadioSd.Checked & ";" & _
                    My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked)
    End Sub
    ''' <summary>
    ''' Saves the crop settings to znaczniki_crop.inf, or to a numbered file when e is True.
    ''' </summary>
    Public Sub SaveCropSettings(ByVal d As Int32, ByVal e As Boolean)
        Dim i As String
        i = BasePath + "znaczniki_crop.inf"
        If e = True Then i = BasePath + StringTable.StringTable.LookupString(146014) + CStr(d) + StringTable.StringTable.LookupString(145480)
        Dim k = New System.IO.StreamWriter(i)
        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            WriteCropSettings(k)
            Windows.Forms.Cursor.Current = Cursors.Default
        Catch ez As Exception
            ShowMessageDialog(Global.My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku + StringTable.StringTable.LookupString(161650), Global.My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
        End Try 'end try.
        k.Close()
    End Sub
    ''' <summary>
    ''' The data line has two fields: the nud_CropTrimBox value in invariant format, then the
    ''' ButtonX_ZnacznikiCrop checked state.
    ''' </summary>
    Public Sub WriteCropSettings(ByVal d As System.IO.StreamWriter)
        d.WriteLine("[Znaczniki - CROP]")
        d.WriteLine("Wersja Programu;" & My.Application.Info.Version.Major & ";" & My.Application.Info.Version.Minor)
        d.WriteLine(My.Forms.Znaczniki_Crop.nud_CropTrimBox.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ";" & _
                    My.Forms.Form_Glowna.ButtonX_ZnacznikiCrop.Checked)
    End Sub
    ''' <summary>
    ''' Writes to uv_offset.inf, or to a numbered file when e is True. It reports failures with the
    ''' same dialog as the other Save methods.
    ''' </summary>
    Public Sub SaveReductionSettings(ByVal d As Int32, ByVal e As Boolean)
        Dim i As String
        i = BasePath + "uv_offset.inf"
        If e = True Then i = BasePath + StringTable.StringTable.LookupString(145880) + CStr(d) + StringTable.StringTable.LookupString(145480)
        Dim k = New System.IO.StreamWriter(i)
        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            WriteReductionSettings(k)
            Windows.Forms.Cursor.Current = Cursors.Default
        Catch ez As Exception
            ShowMessageDialog(Global.My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku + StringTable.StringTable.LookupString(161674), Global.My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
        End Try 'end try.
        k.Close()
    End Sub

#End Region ' ZAPIS USTAWIEN DO PLIKU


End Module
End Namespace
