' Fills the template pickers from three folders under BasePath and writes default ini files.
' LoadTemplates scans Tpl and Stencil, and LoadJdfTemplates scans JDF. Each passes every file to
' ImpositionState.ConvertSourceToPdf and, for the files it accepts, copies the path, the current
' page's crop-box width and height, and ActivePageSizeName into parallel ImpositionState arrays
' before adding a list entry. The arrays and the list entries share one numbering, so a list's
' 0-based index plus one picks the matching slot. WriteLayoutAndPrintIniFiles does not depend on
' the scans and only creates, refreshes or restores ini files in BasePath.
Imports System.IO
Imports App.Geometry

Namespace SettingsExport
Partial Module SettingsExporter

    ''' <summary>
    ''' Rebuilds CB_template_I and CB_template_cyfra together with their matching ImpositionState
    ''' arrays. A folder with no files skips its whole block, so that list and its arrays keep
    ''' whatever they held before.
    ''' </summary>
    Public Sub LoadTemplates()
        Cursor.Current = Cursors.WaitCursor
        ' CreateDirectory does nothing when the folder already exists, so GetFiles below does not
        ' fail on a first run.
        Directory.CreateDirectory(BasePath & "\Tpl\") : Directory.CreateDirectory(BasePath & "\Stencil\") ' as \JDF\ below
        Dim Rozmiary_Plikow1 = New DirectoryInfo(BasePath & "\Tpl\")
        ' The "*.*" pattern lists files of any extension; whether a file is accepted is decided
        ' only by the conversion call below.
        Dim Pliki = Rozmiary_Plikow1.GetFiles("*.*")


        Dim Rozmiary_Plikow3 = New DirectoryInfo(BasePath & "\Stencil\")
        Dim Pliki3 = Rozmiary_Plikow3.GetFiles("*.*")

        If Pliki.Length > 0 Then
            Form_Glowna.CB_template_I.Items.Clear()
            ReDim ImpositionState.TemplateNamesE(0)
            ReDim ImpositionState.TemplateWidthList(0)
            ReDim ImpositionState.TemplateHeightList(0)
            ReDim ImpositionState.TemplateNamesF(0)
            ReDim ImpositionState.TemplateEnabledFlags(0)

            ' The arrays are 1-based: slot 0 stays unused and slot N belongs to the N-th listed
            ' file. A file whose conversion returns "" is not listed and takes no slot, because
            ' ind advances only for a listed file.
            ReDim ImpositionState.TemplateNamesE(Pliki.Length)
            ' ReDim to N gives indices 0 to N, one more than the file count, so slot N exists even
            ' when every file is accepted.
            ReDim ImpositionState.TemplateWidthList(Pliki.Length)
            ReDim ImpositionState.TemplateHeightList(Pliki.Length)
            ReDim ImpositionState.TemplateNamesF(Pliki.Length)
            ReDim ImpositionState.TemplateEnabledFlags(Pliki.Length)
            Dim myFileInfo As System.IO.FileInfo

            Dim ind As Integer
            ind = 1
            For Each myFileInfo In Pliki
                ' Only the emptiness of the result is checked. The lines below read
                ' CurrentPage.CropBox and ActivePageSizeName immediately afterwards, so they
                ' describe whatever page this call leaves current.
                If ImpositionState.ConvertSourceToPdf(BasePath & "\Tpl\" & myFileInfo.Name, 1) <> "" Then
                    ImpositionState.TemplateNamesE(ind) = BasePath & "\Tpl\" & myFileInfo.Name
                    ' Sizes are stored as culture-formatted strings by CStr and read back later
                    ' with CDbl, which parses with the same current culture.
                    ImpositionState.TemplateWidthList(ind) = CStr(CurrentPage.CropBox.Width)
                    ImpositionState.TemplateHeightList(ind) = CStr(CurrentPage.CropBox.Height)
                    ImpositionState.TemplateNamesF(ind) = ImpositionState.ActivePageSizeName
                    ' The flag starts False, so a one-page file stays disabled; a multi-page file
                    ' ends True only if its second page matches the first.
                    ImpositionState.TemplateEnabledFlags(ind) = False

                    Dim tmp As String
                    If ImpositionState.SourcePageCount > 1 Then
                        Dim ob_wspolne As Boolean = True
                        ImpositionState.TemplateEnabledFlags(ind) = True
                        ' The slot still holds the first page's size, and after this call
                        ' CurrentPage.CropBox is compared with it, so the call is relied on to
                        ' leave page 2's box there.
                        TryMeasureFilePage(BasePath & "\Tpl\" & myFileInfo.Name, 2, True)

                        ' Both sizes are scaled and rounded to two decimals before subtracting.
                        ' For example, 210.00 against 210.40 differs by 0.40 and keeps the flag,
                        ' while 210.00 against 210.60 differs by 0.60 and clears it.
                        If Math.Abs(Math.Round(CDbl(ImpositionState.TemplateWidthList(ind)) * ScaleFactor, 2) - Math.Round(CurrentPage.CropBox.Width * ScaleFactor, 2)) > 0.5 Then ob_wspolne = False
                        If Math.Abs(Math.Round(CDbl(ImpositionState.TemplateHeightList(ind)) * ScaleFactor, 2) - Math.Round(CurrentPage.CropBox.Height * ScaleFactor, 2)) > 0.5 Then ob_wspolne = False

                        If ob_wspolne = False Then
                            ' The warning names only the file; the entry is still listed below
                            ' with the first page's size, just with its flag False.
                            ShowMessageDialog(Path.GetFileName(ImpositionState.TemplateNamesE(ind)) & " - " & My.Resources.ResourceStrings.txtZly_rozmiar_makiety, My.Resources.ResourceStrings.txtOstrzezenie, "!", "", "", "!"c, False)
                            ImpositionState.TemplateEnabledFlags(ind) = False
                        End If
                    End If

                    ' Entry text is the file name, then the width and height scaled and rounded to
                    ' one decimal. A scaled width of 209.97 becomes "210", because CStr drops a
                    ' zero fraction.
                    tmp = myFileInfo.Name & " " & CStr(Math.Round(CSng(CDbl(ImpositionState.TemplateWidthList(ind)) * ScaleFactor), 1)) & " " & CStr(Math.Round(CSng(CDbl(ImpositionState.TemplateHeightList(ind)) * ScaleFactor), 1))
                    Form_Glowna.CB_template_I.Items.Add(tmp)
                    ' The selection is reset to the first entry after every Add, so the list
                    ' always ends with item 0 selected.
                    Form_Glowna.CB_template_I.SelectedIndex = 0
                    ' Only an accepted file advances ind, which keeps list position k tied to
                    ' array slot k + 1.
                    ind += 1
                End If
            Next
        End If

        ' Same procedure as the Tpl block, writing to TemplateLabelsA through D and
        ' TemplateVisibleFlags with its own counter ind3.
        If Pliki3.Length > 0 Then
            Form_Glowna.CB_template_cyfra.Items.Clear()
            ReDim ImpositionState.TemplateLabelsA(0)
            ReDim ImpositionState.TemplateLabelsB(0)
            ReDim ImpositionState.TemplateLabelsC(0)
            ReDim ImpositionState.TemplateLabelsD(0)
            ReDim ImpositionState.TemplateVisibleFlags(0)

            ReDim ImpositionState.TemplateLabelsA(Pliki3.Length)
            ReDim ImpositionState.TemplateLabelsB(Pliki3.Length)
            ReDim ImpositionState.TemplateLabelsC(Pliki3.Length)
            ReDim ImpositionState.TemplateLabelsD(Pliki3.Length)
            ReDim ImpositionState.TemplateVisibleFlags(Pliki3.Length)

            Dim myFileInfo3 As System.IO.FileInfo
            Dim ind3 As Integer
            ind3 = 1
            For Each myFileInfo3 In Pliki3
                If ImpositionState.ConvertSourceToPdf(BasePath & "\Stencil\" & myFileInfo3.Name, 1) <> "" Then
                    ImpositionState.TemplateLabelsA(ind3) = BasePath & "\Stencil\" & myFileInfo3.Name
                    ImpositionState.TemplateLabelsB(ind3) = CStr(CurrentPage.CropBox.Width)
                    ImpositionState.TemplateLabelsC(ind3) = CStr(CurrentPage.CropBox.Height)
                    ImpositionState.TemplateLabelsD(ind3) = ImpositionState.ActivePageSizeName
                    ImpositionState.TemplateVisibleFlags(ind3) = False

                    Dim tmp7 As String
                    If ImpositionState.SourcePageCount > 1 Then
                        Dim ob_wspolne As Boolean = True
                        ImpositionState.TemplateVisibleFlags(ind3) = True
                        TryMeasureFilePage(BasePath & "\Stencil\" & myFileInfo3.Name, 2, True)

                        ' Uses the same 0.5 tolerance on the scaled, two-decimal sizes as the Tpl
                        ' check.
                        If Math.Abs(Math.Round(CDbl(ImpositionState.TemplateLabelsB(ind3)) * ScaleFactor, 2) - Math.Round(CurrentPage.CropBox.Width * ScaleFactor, 2)) > 0.5 Then ob_wspolne = False
                        If Math.Abs(Math.Round(CDbl(ImpositionState.TemplateLabelsC(ind3)) * ScaleFactor, 2) - Math.Round(CurrentPage.CropBox.Height * ScaleFactor, 2)) > 0.5 Then ob_wspolne = False

                        If ob_wspolne = False Then
                            ShowMessageDialog(Path.GetFileName(ImpositionState.TemplateLabelsA(ind3)) & " - " & My.Resources.ResourceStrings.txtZly_rozmiar_makiety, My.Resources.ResourceStrings.txtOstrzezenie, "!", "", "", "!"c, False)
                            ImpositionState.TemplateVisibleFlags(ind3) = False
                        End If
                    End If

                    tmp7 = myFileInfo3.Name & " " & CStr(Math.Round(CSng(CDbl(ImpositionState.TemplateLabelsB(ind3)) * ScaleFactor), 1)) & " " & CStr(Math.Round(CSng(CDbl(ImpositionState.TemplateLabelsC(ind3)) * ScaleFactor), 1))
                    Form_Glowna.CB_template_cyfra.Items.Add(tmp7)
                    CType(Form_Glowna.CB_template_cyfra, System.Windows.Forms.ComboBox).SelectedIndex = 0
                    ind3 += 1
                End If
            Next

            ' Label_nazwa is cleared only when the Stencil folder holds at least one file, whether
            ' or not any file was accepted.
            Form_Glowna.Label_nazwa.Text = ""
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rebuilds Znaczniki_Paski.ListBox1 and TemplateNamesA through D from the JDF folder. There is
    ''' no enabled flag and no second-page check; the list shows bare file names, and the size of
    ''' the selected entry goes to UnitLabel.
    ''' </summary>
    Public Sub LoadJdfTemplates()
        Cursor.Current = Cursors.WaitCursor
        Directory.CreateDirectory(BasePath & "\JDF\") ' no folder of this name is made elsewhere: an empty one lists no files
        Dim Rozmiary_Plikow1 = New DirectoryInfo(BasePath & "\JDF\")
        Dim Pliki = Rozmiary_Plikow1.GetFiles("*.*")

        If Pliki.Length > 0 Then
            Znaczniki_Paski.ListBox1.Items.Clear()
            ReDim ImpositionState.TemplateNamesA(0)
            ReDim ImpositionState.TemplateNamesB(0)
            ReDim ImpositionState.TemplateNamesC(0)
            ReDim ImpositionState.TemplateNamesD(0)

            ReDim ImpositionState.TemplateNamesA(Pliki.Length)
            ReDim ImpositionState.TemplateNamesB(Pliki.Length)
            ReDim ImpositionState.TemplateNamesC(Pliki.Length)
            ReDim ImpositionState.TemplateNamesD(Pliki.Length)
            Dim myFileInfo As System.IO.FileInfo

            Dim ind As Integer
            ind = 1
            For Each myFileInfo In Pliki
                If ImpositionState.ConvertSourceToPdf(BasePath & "\JDF\" & myFileInfo.Name, 1) <> "" Then
                    ' The entry is added before the array slots are filled, but under the same
                    ' count, so list entry k pairs with slot ind = k + 1.
                    Znaczniki_Paski.ListBox1.Items.Add(myFileInfo.Name)
                    ImpositionState.TemplateNamesA(ind) = BasePath & "\JDF\" & myFileInfo.Name
                    ImpositionState.TemplateNamesB(ind) = CStr(CurrentPage.CropBox.Width)
                    ImpositionState.TemplateNamesC(ind) = CStr(CurrentPage.CropBox.Height)
                    ImpositionState.TemplateNamesD(ind) = ImpositionState.ActivePageSizeName
                    ind += 1
                End If
            Next

            If Znaczniki_Paski.ListBox1.Items.Count > 0 Then
                ' The refilled list has no selection; the first entry is selected, as in
                ' LoadTemplates. SelectedIndex is 0-based and the arrays are 1-based, hence the + 1.
                Znaczniki_Paski.ListBox1.SelectedIndex = 0
                ' Shows the first entry's width and height scaled and rounded to one decimal with
                ' "mm", then its page size name. For example, a scaled width of 148.04 displays as
                ' 148.
                Znaczniki_Paski.UnitLabel.Text = My.Resources.ResourceStrings.txtSzerokosc & ": " & CStr(Math.Round(CSng(CDbl(ImpositionState.TemplateNamesB(CType(Znaczniki_Paski.ListBox1, System.Windows.Forms.ComboBox).SelectedIndex + 1)) * ScaleFactor), 1)) & " mm, " & My.Resources.ResourceStrings.txtWysokosc & ": " & CStr(Math.Round(CSng(CDbl(ImpositionState.TemplateNamesC(CType(Znaczniki_Paski.ListBox1, System.Windows.Forms.ComboBox).SelectedIndex + 1)) * ScaleFactor), 1)) & " mm : " & ImpositionState.TemplateNamesD(CType(Znaczniki_Paski.ListBox1, System.Windows.Forms.ComboBox).SelectedIndex + 1)
            End If
            ' Cleared whenever the JDF folder has files, even if none of them was accepted.
            Form_Glowna.Label_nazwa.Text = ""
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' With Rewrite False, only missing or empty ini files are written; with Rewrite True, existing
    ''' rozkladanie.ini and drukowanie.ini are overwritten as well.
    ''' </summary>
    Public Sub WriteLayoutAndPrintIniFiles(ByVal Rewrite As Boolean)
        Dim Korekta1 As Boolean = False

        If IO.File.Exists(BasePath & "\rozkladanie.ini") Then
            ' A zero-length file is treated like a missing one and gets rewritten.
            If My.Computer.FileSystem.GetFileInfo(BasePath & "\rozkladanie.ini").Length = 0 Then Korekta1 = True
        End If

        Dim Korekta2 As Boolean
        ' The file is written in three cases: it is missing, it exists and Rewrite is True, or it
        ' is empty. Or does not short-circuit, so every File.Exists call runs.
        If IO.File.Exists(BasePath & "\rozkladanie.ini") = False Or (IO.File.Exists(BasePath & "\rozkladanie.ini") And Rewrite = True) Or Korekta1 = True Then
            Try
                Cursor.Current = Cursors.WaitCursor
                ' StreamWriter creates the file or truncates an existing one before the header
                ' lines are written.
                Using objWriter As New System.IO.StreamWriter(BasePath & "\rozkladanie.ini")

                objWriter.WriteLine("1.0")
                objWriter.WriteLine("<version=" & CStr(My.Application.Info.Version.Major) & "." & CStr(My.Application.Info.Version.Minor))
                objWriter.WriteLine("<print>")
                objWriter.WriteLine("</print>")

                objWriter.Close()
                End Using
                Cursor.Current = Cursors.Default
            Catch Exc As Exception
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku + vbCrLf + vbCrLf + "'rozkladanie.ini'", My.Resources.ResourceStrings.txtKomunikat, "!", "", "", "!"c, False)
            End Try
        End If

        ' Reset so that an empty rozkladanie.ini does not by itself force drukowanie.ini to be
        ' rewritten.
        Korekta1 = False
        If IO.File.Exists(BasePath & "\drukowanie.ini") Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "\drukowanie.ini").Length = 0 Then Korekta1 = True
        End If

        If IO.File.Exists(BasePath & "\drukowanie.ini") = False Or (IO.File.Exists(BasePath & "\drukowanie.ini") And Rewrite = True) Or Korekta1 = True Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Using objWriter As New System.IO.StreamWriter(BasePath & "\drukowanie.ini")

                objWriter.WriteLine("1.0")
                objWriter.WriteLine("<version=" + CStr(My.Application.Info.Version.Major) + "." + CStr(My.Application.Info.Version.Minor))
                objWriter.WriteLine("<Prasa>")
                objWriter.WriteLine("</print>")

                objWriter.Close()
                End Using
                Cursor.Current = Cursors.Default
            Catch Exc As Exception
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku + vbCrLf + vbCrLf + "'rozkladanie.ini'", My.Resources.ResourceStrings.txtKomunikat, "!", "", "", "!"c, False)
            End Try
        End If

        ' ustawienia.ini is never written from scratch here. It is only restored by copying, and
        ' Rewrite has no effect on it.
        Korekta2 = False
        If IO.File.Exists(BasePath & "\ustawienia.ini") Then
            If My.Computer.FileSystem.GetFileInfo(BasePath & "\ustawienia.ini").Length = 0 Then Korekta2 = True
        End If
        ' A missing file also triggers the restore, the same as an empty one.
        If Not IO.File.Exists(BasePath & "\ustawienia.ini") Then Korekta2 = True

        If Korekta2 Then
            ' If temp\<Zestaw>.ini does not exist, the missing or empty ustawienia.ini is left as
            ' it is.
            If File.Exists(BasePath & "\temp\" & CStr(My.Settings.Zestaw) & ".ini") Then
                ' Overwrite is True because an empty ustawienia.ini may already exist at the
                ' target path.
                File.Copy(BasePath & "\temp\" & CStr(My.Settings.Zestaw) & ".ini", BasePath & "\ustawienia.ini", True)
            End If
        End If
    End Sub
End Module
End Namespace
