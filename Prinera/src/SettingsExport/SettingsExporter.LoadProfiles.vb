' Reads two settings profiles from text files and pushes their values into the main form's
' controls and the shared imposition state. Each loader scans its file for a marker line. If the
' marker never appears, it deletes the file, has a helper write a new one, and scans once more,
' returning quietly if the marker is still absent. After the marker comes a count line and that
' many data lines, but only the first data line is used, split on whitespace into positional
' fields. IsLoading stays raised while controls are filled and is lowered before button clicks and
' commands run.
Namespace SettingsExport
Partial Module SettingsExporter
    ''' <summary>
    ''' Field positions on the data line: 0 and 1 are net sizes, 2 is the rotation flag, 3 and 4 are
    ''' columns and rows, 5 is the equal-bleed flag, 6 to 9 are the four bleeds, 10 is the layout
    ''' button number and 11 is the optional bleed-preview flag.
    ''' </summary>
    Public Sub LoadFirstProfile(ByVal d As String)
        Dim reader As IO.StreamReader = Nothing
        Try
            IsLoading = True

            reader = New IO.StreamReader(d)
            Dim s As String = ""
            Dim k As Integer = 1
            Dim markerMissing As Boolean = False
            ' EndOfStream is checked after each read, so a marker on the file's last line still
            ' counts as missing and the file is replaced.
            While s <> StringTable.StringTable.LookupString(156454)
                s = reader.ReadLine()
                If reader.EndOfStream Then
                    markerMissing = True
                    reader.Close()
                    If IO.File.Exists(d) = True Then
                        IO.File.Delete(d)
                    End If
                    ' The rescan below reopens d and relies on WriteVersionFile having written the
                    ' file again at that path.
                    WriteVersionFile()
                    Exit While
                End If
            End While
            If markerMissing = True Then
                ' This is the second and last attempt. If the new file also lacks the marker, the
                ' reader is closed and the method returns without applying anything.
                reader = New IO.StreamReader(d)
                While s <> StringTable.StringTable.LookupString(156454)
                    s = reader.ReadLine()
                    If reader.EndOfStream Then
                        markerMissing = True
                        reader.Close()
                        Exit Sub
                    End If
                End While
            End If
            ' The count is the first whitespace-separated token on the line after the marker. For
            ' "3 x", count is 3 and lines(1) to lines(3) are read, with index 0 unused. A count of
            ' 0 makes lines(1) fail, and the catch below handles it.
            Dim count As Integer = CInt(reader.ReadLine().Split()(0))

            Dim lines(count) As String
            Dim fields() As String
            For k = 1 To count
                lines(k) = reader.ReadLine
            Next

            ' Only the first data line is parsed. Any later lines are read just to consume them.
            fields = lines(1).Split()

            ' One lookup string is replaced by another before parsing with the invariant culture,
            ' so the result does not depend on the user's regional settings. A value outside the
            ' control's Minimum and Maximum throws, and the catch skips every field after it.
            My.Forms.Form_Glowna.NUD_HNetto_i.Value = Decimal.Parse(fields(0).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
            My.Forms.Form_Glowna.NUD_VNetto_i.Value = Decimal.Parse(fields(1).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
            ' If fields(2) matches neither lookup string, the rotation checkbox and IsPreviewMode
            ' keep their earlier values, but AktualizujObrot_0_90_I still runs.
            If fields(2) = StringTable.StringTable.LookupString(43630) Then
                My.Forms.Form_Glowna.Btn_Obrot_Uzytka90.Checked = False
                IsPreviewMode = False
            End If
            If fields(2) = StringTable.StringTable.LookupString(67886) Then
                My.Forms.Form_Glowna.Btn_Obrot_Uzytka90.Checked = True
                IsPreviewMode = True
            End If
            My.Forms.Form_Glowna.AktualizujObrot_0_90_I()
            App.Geometry.ImpositionState.IsWatermarkEnabled = True
            My.Forms.Form_Glowna.NUD_UzytkiKolumny.Value = Decimal.Parse(fields(3).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
            My.Forms.Form_Glowna.NUD_UzytkiWiersze.Value = Decimal.Parse(fields(4).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)

            ' CBool accepts "True", "False" or numeric text. Any other text throws, and the
            ' remaining fields are skipped.
            If CBool(fields(5)) = True Then My.Forms.Form_Glowna.ChB_SpadyRowne_i.Checked = True
            If CBool(fields(5)) = False Then My.Forms.Form_Glowna.ChB_SpadyRowne_i.Checked = False
            My.Forms.Form_Glowna.NUD_Sl_i.Value = Decimal.Parse(fields(6).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
            My.Forms.Form_Glowna.NUD_Sp_i.Value = Decimal.Parse(fields(7).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
            My.Forms.Form_Glowna.NUD_Sg_i.Value = Decimal.Parse(fields(8).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
            My.Forms.Form_Glowna.NUD_Sd_i.Value = Decimal.Parse(fields(9).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
            ' Loading is marked finished before the clicks below, so the click handlers run as
            ' normal user actions. PendingAction is cleared first.
            IsLoading = False
            PendingAction = ""
            ' Values 1 to 5 each click one layout button. Any other number clicks nothing and
            ' leaves the current layout in place.
            If CDbl(fields(10)) = 1 Then My.Forms.Form_Glowna.ButtonX_Jednostronny.PerformClick()
            If CDbl(fields(10)) = 2 Then My.Forms.Form_Glowna.ButtonX_DwustronnyPelnyB.PerformClick()
            If CDbl(fields(10)) = 3 Then My.Forms.Form_Glowna.ButtonX_DwustronnyPelnyC.PerformClick()
            If CDbl(fields(10)) = 4 Then My.Forms.Form_Glowna.ButtonX_DwustronnyNiepelnyB.PerformClick()
            If CDbl(fields(10)) = 5 Then My.Forms.Form_Glowna.ButtonX_DwustronnyNiepelnyC.PerformClick()
            ' This field may be missing from a shorter line. The IndexOutOfRange or cast failure
            ' is caught here, so it only unchecks the button and does not abort the load.
            Try
                My.Forms.Form_Glowna.btn_PokazSpadyI.Checked = CBool(fields(11))
            Catch ex As Exception
                My.Forms.Form_Glowna.btn_PokazSpadyI.Checked = False
            End Try
            reader.Close()
        Catch ex As Exception
            IsLoading = False
            If reader IsNot Nothing Then reader.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Field positions: 0 and 1 are net sizes, 2 is the equal-bleed flag, 3 to 6 are margins, 7 is
    ''' the group size, 8 is the folding-scheme index, 9 and 10 are the two button groups, 11 is the
    ''' binding type and 12 is the optional bleed-preview flag. The reader is opened outside the
    ''' Try, so a failure to open d reaches the caller.
    ''' </summary>
    Public Sub LoadSecondProfile(ByVal d As String)
        IsLoading = True
        Dim markerMissing As Boolean = False
        Dim reader As IO.StreamReader = New IO.StreamReader(d)
        Dim s As String = ""
        ' The marker and rescan logic matches LoadFirstProfile, but uses a different marker and
        ' rewrites the file through WriteVersionHeader.
        While s <> StringTable.StringTable.LookupString(156596)
            s = reader.ReadLine()
            If reader.EndOfStream Then
                markerMissing = True
                reader.Close()
                If IO.File.Exists(d) = True Then
                    IO.File.Delete(d)
                End If
                WriteVersionHeader()
                Exit While
            End If

        End While
        If markerMissing = True Then
            reader = New IO.StreamReader(d)
            While s <> StringTable.StringTable.LookupString(156596)
                s = reader.ReadLine()
                If reader.EndOfStream Then
                    reader.Close()
                    Exit Sub
                End If
            End While
        End If
        Try

            ' The count line and data line are read the same way as in LoadFirstProfile: only
            ' lines(1) is split into fields.
            Dim count As Integer = CInt(reader.ReadLine().Split()(0))
            Dim k As Integer
            Dim lines(count) As String
            Dim fields() As String
            For k = 1 To count
                lines(k) = reader.ReadLine
            Next

            fields = lines(1).Split()
            My.Forms.Form_Glowna.NUD_HNetto_m.Value = Decimal.Parse(fields(0).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
            My.Forms.Form_Glowna.NUD_VNetto_m.Value = Decimal.Parse(fields(1).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)

            ' The control values are copied out as Single so the orientation can be decided. For
            ' example, 210 by 297 takes the Else branch and uses the vertical label. Equal sizes
            ' also take the Else branch.
            App.Geometry.ImpositionState.GuideOffsetE = Convert.ToSingle(My.Forms.Form_Glowna.NUD_HNetto_m.Value)
            App.Geometry.ImpositionState.GuideOffsetF = Convert.ToSingle(My.Forms.Form_Glowna.NUD_VNetto_m.Value)
            If App.Geometry.ImpositionState.GuideOffsetE > App.Geometry.ImpositionState.GuideOffsetF Then
                My.Forms.Form_Glowna.RibbonBar_Uzytek_m.Text = My.Resources.ResourceStrings.txt_Uzytek_poziomy
                App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296)
            Else
                My.Forms.Form_Glowna.RibbonBar_Uzytek_m.Text = My.Resources.ResourceStrings.txt_Uzytek_pionowy
                App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392)
            End If
            ' FillSchemaList runs with whatever GroupSize held before this load, because GroupSize
            ' is reset only further down.
            Imposition.LayoutCalculator.FillSchemaList(Imposition.LayoutCalculator.GroupSize)
            If CBool(fields(2)) = True Then My.Forms.Form_Glowna.ChB_SpadyRowne_m.Checked = True
            If CBool(fields(2)) = False Then My.Forms.Form_Glowna.ChB_SpadyRowne_m.Checked = False
            My.Forms.Form_Glowna.NUD_Sz_m.Value = Decimal.Parse(fields(3).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
            My.Forms.Form_Glowna.NUD_Sw_m.Value = Decimal.Parse(fields(4).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
            My.Forms.Form_Glowna.NUD_Sg_m.Value = Decimal.Parse(fields(5).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
            My.Forms.Form_Glowna.NUD_Sd_m.Value = Decimal.Parse(fields(6).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)

            IsLoading = False
            ' GroupSize is zeroed before the group commands run. If fields(7) is not 2, 4, 8, 12
            ' or 16, no command runs, GroupSize stays 0, and RowTotal below takes 0 when the file
            ' list is empty.
            Imposition.LayoutCalculator.GroupSize = 0
            If CDbl(fields(7)) = 2 Then My.Forms.Form_Glowna.CMD_ButtonX_2.Execute()
            If CDbl(fields(7)) = 4 Then My.Forms.Form_Glowna.CMD_ButtonX_4.Execute()
            If CDbl(fields(7)) = 8 Then My.Forms.Form_Glowna.CMD_ButtonX_8.Execute()
            If CDbl(fields(7)) = 12 Then My.Forms.Form_Glowna.CMD_ButtonX_12.Execute()
            If CDbl(fields(7)) = 16 Then My.Forms.Form_Glowna.CMD_ButtonX_16.Execute()
            ' With no files listed, RowTotal follows the group size. Otherwise it equals the
            ' number of rows in the file list.
            If My.Forms.Form_Glowna.DGW_ListaPlikowM.RowCount = 0 Then
                RowTotal = Imposition.LayoutCalculator.GroupSize
            Else
                RowTotal = My.Forms.Form_Glowna.DGW_ListaPlikowM.RowCount
            End If
            IsLoading = False
            ' Values 1 to 8 in fields(9) and 1 to 4 in fields(10) each raise one button's click.
            ' Other values raise nothing.
            If CDbl(fields(9)) = 1 Then My.Forms.Form_Glowna.AWS1.RaiseClick()
            If CDbl(fields(9)) = 2 Then My.Forms.Form_Glowna.AWS2.RaiseClick()
            If CDbl(fields(9)) = 3 Then My.Forms.Form_Glowna.AWS3.RaiseClick()
            If CDbl(fields(9)) = 4 Then My.Forms.Form_Glowna.AWS4.RaiseClick()
            If CDbl(fields(9)) = 5 Then My.Forms.Form_Glowna.AWS5.RaiseClick()
            If CDbl(fields(9)) = 6 Then My.Forms.Form_Glowna.AWS6.RaiseClick()
            If CDbl(fields(9)) = 7 Then My.Forms.Form_Glowna.AWS7.RaiseClick()
            If CDbl(fields(9)) = 8 Then My.Forms.Form_Glowna.AWS8.RaiseClick()

            If CDbl(fields(10)) = 1 Then My.Forms.Form_Glowna.AWSC1.RaiseClick()
            If CDbl(fields(10)) = 2 Then My.Forms.Form_Glowna.AWSC2.RaiseClick()
            If CDbl(fields(10)) = 3 Then My.Forms.Form_Glowna.AWSC3.RaiseClick()
            If CDbl(fields(10)) = 4 Then My.Forms.Form_Glowna.AWSC4.RaiseClick()
            ' ReductionMark is cleared before the binding command, and only values 1 to 9 in
            ' fields(11) execute a binding command.
            Imposition.LayoutCalculator.ReductionMark = ""
            If CDbl(fields(11)) = 1 Then My.Forms.Form_Glowna.CMD_BI_KlejonaAOA.Execute() 'Klejona
            If CDbl(fields(11)) = 2 Then My.Forms.Form_Glowna.CMD_BI_ZeszytowaAWA.Execute() 'Zeszytowa
            If CDbl(fields(11)) = 3 Then My.Forms.Form_Glowna.CMD_BI_SzytoKlejona.Execute() 'Szyto-Klejona
            If CDbl(fields(11)) = 4 Then My.Forms.Form_Glowna.CMD_BI_KlejonaANA.Execute()
            If CDbl(fields(11)) = 5 Then My.Forms.Form_Glowna.CMD_BI_StronyPowielone.Execute()
            If CDbl(fields(11)) = 6 Then My.Forms.Form_Glowna.CMD_BI_KartkiPowieloneK.Execute()
            If CDbl(fields(11)) = 7 Then My.Forms.Form_Glowna.CMD_BI_ZeszytowaANA.Execute()
            If CDbl(fields(11)) = 8 Then My.Forms.Form_Glowna.CMD_BI_4Powielone.Execute()
            If CDbl(fields(11)) = 9 Then My.Forms.Form_Glowna.CMD_BI_SzytoKlejona4.Execute()

            ' For a group size of 2, its command is executed a second time after the binding
            ' command, so it is applied last.
            If CDbl(fields(7)) = 2 Then My.Forms.Form_Glowna.CMD_ButtonX_2.Execute()
            ' A missing or invalid fields(12) only unchecks the preview button and does not stop
            ' the load.
            Try
                My.Forms.Form_Glowna.btn_PokazSpadyM.Checked = CBool(fields(12))
            Catch ex As Exception
                My.Forms.Form_Glowna.btn_PokazSpadyM.Checked = False
            End Try
            IsLoading = False
            ' The folding scheme is set last. An index outside the combo box's items throws, but
            ' by then every other field has already been applied.
            My.Forms.Form_Glowna.CBox_SchematFalcowania.SelectedIndex = CInt(fields(8))
        Catch ex As Exception
            IsLoading = False
        End Try
        ' The reader is closed after the Try whether or not parsing succeeded, because the catch
        ' above does not close it.
        reader.Close()
    End Sub
End Module
End Namespace
