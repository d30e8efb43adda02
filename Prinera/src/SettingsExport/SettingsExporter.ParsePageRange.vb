' Holds four independent helpers: a parser that turns typed page ranges into flags in a
' caller-supplied Boolean array, a loader and a saver for the spot color list kept in
' MODELE\mk_colors.txt under BasePath, a test of whether strip layout applies, and a pass that
' marks rows of the file grids as used by the current imposition. LoadSpotColors fills the shared
' DocumentMetadata collection, binds it to the Form_Kolor combo box and then calls SaveSpotColors,
' which writes the combo box items back, so the file is rewritten from what survived validation.
' IsStripLayoutNeeded and MarkUsedFiles branch on ActiveSourceTab and act only for "M700Prime" or
' "VP210". Problems in user input are reported through ShowMessageDialog.
Imports System.IO

Namespace SettingsExport
    Partial Module SettingsExporter

        ''' <summary>
        ''' Returns True when every segment of the text is valid. Segments are separated by ';', and
        ''' each one is one of four forms: a page N, a range A-B with A &lt; B, '-N' meaning pages 1
        ''' to N, or 'N-' meaning pages N to pageCount. All numbers must lie within 1..pageCount.
        ''' Flags are only set, never cleared, so the caller supplies a cleared array indexed by
        ''' page number with at least pageCount + 1 elements. At the first bad segment it shows a
        ''' message and returns False, and flags set by earlier segments stay set.
        ''' </summary>
        Function ParsePageRange(ByVal pageText As String, ByVal pagesSelected() As Boolean, ByVal pageCount As Integer) As Boolean
            ParsePageRange = True
            Dim semicolonCount As Integer
            Dim position As Integer
            Dim segmentIndex As Integer
            Dim buffer As String = ""
            ' Every space is removed first, so '1 - 3' is treated as '1-3'.
            For position = 1 To pageText.Length
                If Mid(pageText, position, 1) = " " Then
                Else
                    buffer = buffer & Mid(pageText, position, 1)
                End If
            Next
            pageText = buffer
            ' Empty or all-space input is rejected with a prompt.
            If pageText.Length = 0 Then
                ShowMessageDialog(My.Resources.ResourceStrings.txtPodaj_numery_stron_do_przetworzenia, My.Resources.ResourceStrings.txtKomunikat, "Prinera ", "", "", "?"c, False)
                ParsePageRange = False
                Exit Function
            Else
                semicolonCount = 0
                ' The semicolon count plus one gives the number of passes; an empty segment, such
                ' as the one between ';;', is skipped by the length checks below.
                For position = 1 To pageText.Length
                    If Mid(pageText, position, 1) = ";" Then
                        semicolonCount = semicolonCount + 1
                    End If
                Next
                buffer = ""
                For segmentIndex = 1 To semicolonCount + 1
                    Dim segment As String = ""
                    Dim hasDash As Boolean = False
                    If pageText.Length > 0 Then
                        ' Segments are taken from the end of the text backwards. Example with
                        ' pageCount 12: '1-3;7;10-' has two semicolons, so three passes handle
                        ' '10-' (pages 10 to 12), then '7', then '1-3'.
                        segment = GetLastSegment(pageText)
                        For position = 1 To segment.Length
                            If Mid(segment, position, 1) = "-" Then
                                hasDash = True
                                Exit For
                            Else
                                hasDash = False
                            End If
                        Next
                        If hasDash = False And segment.Length > 0 Then
                            ' A plain number must lie in 1..pageCount, so '0', or '13' with 12
                            ' pages, or any non-numeric text fails.
                            If IsNumeric(segment) AndAlso (CInt(segment) >= 1 And CInt(segment) <= pageCount And CInt(segment) <= pageCount) Then
                                pagesSelected(segment) = True
                            Else
                                ShowMessageDialog(My.Resources.ResourceStrings.txtBledna_wartosc_w_definicji_zakresu_stron & " " & segment, My.Resources.ResourceStrings.txtKomunikat, "Prinera ", "", "", "!"c, False)
                                ParsePageRange = False
                                ' Exit For leaves the segment loop, so the function returns False
                                ' without checking the remaining segments.
                                Exit For
                            End If
                        End If
                        If hasDash = True And segment.Length > 0 Then
                            Dim dashCount As Integer = 0
                            For position = 1 To segment.Length
                                If Mid(segment, position, 1) = "-" Then
                                    dashCount = dashCount + 1
                                End If
                                ' More than one dash, as in '1--3' or '1-3-5', is rejected as soon
                                ' as the second dash is counted.
                                If dashCount > 1 Then
                                    ShowMessageDialog(My.Resources.ResourceStrings.txtNiedozwolona_sekwencja_znakow & " " & segment, My.Resources.ResourceStrings.txtKomunikat, "Prinera ", "", "", "!"c, False)
                                    ParsePageRange = False
                                    GoTo Finish
                                End If
                            Next
                            If dashCount = 1 Then
                                For position = 1 To segment.Length
                                    If Mid(segment, position, 1) = "-" Then
                                        ' The dash position picks the form: the first character
                                        ' means an open start, the last character means an open
                                        ' end, and anything between means a closed range. A lone
                                        ' '-' falls in the first case and fails there because its
                                        ' number part is empty.
                                        Select Case position
                                            Case Is = 1
                                                'Lewy skraj
                                                If IsNumeric(Mid(segment, 2, segment.Length - 1)) AndAlso (CInt(Mid(segment, 2, segment.Length - 1)) >= 1 And CInt(Mid(segment, 2, segment.Length - 1)) <= pageCount) Then
                                                    For page = 1 To CInt(Mid(segment, 2, segment.Length - 1))
                                                        pagesSelected(page) = True
                                                    Next
                                                Else
                                                    ShowMessageDialog(My.Resources.ResourceStrings.txtBledna_wartosc_w_definicji_zakresu_stron & " " & segment, My.Resources.ResourceStrings.txtKomunikat, "Prinera ", "", "", "!"c, False)
                                                    ParsePageRange = False
                                                    GoTo Finish
                                                End If
                                            ' For a two-character segment such as '5-', this range
                                            ' is 2 To 1 and matches nothing, so a dash at position
                                            ' 2 reaches the right-edge case.
                                            Case 2 To segment.Length - 1
                                                'W srodku
                                                If IsNumeric(Mid(segment, 1, position - 1)) AndAlso IsNumeric(Mid(segment, position + 1, segment.Length)) AndAlso (CInt(Mid(segment, 1, position - 1)) >= 1 And CInt(Mid(segment, 1, position - 1)) <= pageCount And CInt(Mid(segment, position + 1, segment.Length)) >= 1 And CInt(Mid(segment, position + 1, segment.Length)) <= pageCount) Then
                                                    ' Equal or descending ends are rejected, so '3-3'
                                                    ' and '5-2' both fail; a single page must be written
                                                    ' without a dash.
                                                    If CInt(Mid(segment, 1, position - 1)) >= CInt(Mid(segment, position + 1, segment.Length)) Then
                                                        ShowMessageDialog(My.Resources.ResourceStrings.txtBledna_sekwencja & " " & segment, My.Resources.ResourceStrings.txtKomunikat, "Prinera ", "", "", "!"c, False)
                                                        ParsePageRange = False
                                                        GoTo Finish
                                                    End If
                                                    ' Mid with a length past the end returns the rest of
                                                    ' the segment, so the upper bound is everything
                                                    ' after the dash.
                                                    For page = CInt(Mid(segment, 1, position - 1)) To CInt(Mid(segment, position + 1, segment.Length))
                                                        pagesSelected(page) = True
                                                    Next
                                                Else
                                                    ShowMessageDialog(My.Resources.ResourceStrings.txtBledna_wartosc_w_definicji_zakresu_stron & " " & segment, My.Resources.ResourceStrings.txtKomunikat, "Prinera ", "", "", "!"c, False)
                                                    ParsePageRange = False
                                                    GoTo Finish
                                                End If
                                            Case Is = segment.Length
                                                'Prawy skraj
                                                If IsNumeric(Mid(segment, 1, segment.Length - 1)) AndAlso (CInt(Mid(segment, 1, segment.Length - 1)) >= 1 And CInt(Mid(segment, 1, segment.Length - 1)) <= pageCount) Then
                                                    ' 'N-' selects from N through the last page; for
                                                    ' example, '10-' with 12 pages marks pages 10, 11
                                                    ' and 12.
                                                    For page = CInt(Mid(segment, 1, segment.Length - 1)) To pageCount
                                                        pagesSelected(page) = True
                                                    Next
                                                Else
                                                    ShowMessageDialog(My.Resources.ResourceStrings.txtBledna_wartosc_w_definicji_zakresu_stron & " " & segment, My.Resources.ResourceStrings.txtKomunikat, "Prinera ", "", "", "!"c, False)
                                                    ParsePageRange = False
                                                    GoTo Finish
                                                End If
                                        End Select
                                    End If
                                Next
                            End If
                        End If
                        ' Cuts the handled segment plus one separator character from the right. On
                        ' the last pass nothing is trimmed, and the loop ends anyway.
                        If segmentIndex < semicolonCount + 1 Then
                            buffer = Left(pageText, pageText.Length - (GetLastSegment(pageText).Length + 1))
                        End If
                        pageText = buffer
                    End If
                Next
            End If
' Every GoTo lands here with the result already set to False.
Finish:
        End Function

        ''' <summary>
        ''' Rebuilds DocumentMetadata from the spot color file. Each line is name;v1;v2;v3;v4, where
        ''' each of the four values is an integer from 0 to 100, and it is stored as the name mapped
        ''' to the four values joined with ';'. Lines that fail these checks are dropped without a
        ''' message, while malformed lines are reported. The result is then bound to the Form_Kolor
        ''' list and saved straight back.
        ''' </summary>
        Sub LoadSpotColors()
            Dim loadedCount As Integer = 0
            DocumentMetadata.Clear()
            ' A missing file is created empty, so a first start yields a list holding only the
            ' Registration entry added below.
            If Not IO.File.Exists(BasePath & "\MODELE\mk_colors.txt") Then IO.Directory.CreateDirectory(BasePath & "\MODELE\") : IO.File.WriteAllText(BasePath & "\MODELE\mk_colors.txt", "") ' first start: an empty list
            Using parser As New FileIO.TextFieldParser(BasePath & "\MODELE\mk_colors.txt")
                parser.TextFieldType = FileIO.FieldType.Delimited
                parser.SetDelimiters(";")
                While Not parser.EndOfData
                    Try
                        Try
                            Dim fields As String() = parser.ReadFields()

                            Dim isInvalid As Boolean = False
                            Dim field As String
                            Dim fieldCount As Integer = 0
                            ' Row 0 of ButtonLabels serves as scratch space for each line, so it
                            ' is blanked first to stop values from a longer previous line leaking
                            ' into a shorter one.
                            For clearIndex As Integer = 0 To 4
                                ButtonLabels(0, clearIndex) = ""
                            Next
                            For Each field In fields
                                fieldCount = fieldCount + 1
                                ' A line with more than five fields runs past the five slots; the
                                ' resulting exception is caught by the SystemException handler and
                                ' the line is skipped.
                                ButtonLabels(0, fieldCount - 1) = field
                            Next

                            If ButtonLabels(0, 0) = "" Or ButtonLabels(0, 0) = Nothing Then
                                isInvalid = True
                            End If

                            ' CInt on a blank or non-numeric field throws an InvalidCastException,
                            ' which the SystemException handler swallows and so drops the line. A
                            ' line with fewer than five fields is therefore skipped too.
                            If CInt(ButtonLabels(0, 1)) < 0 Then
                                isInvalid = True
                            End If
                            If CInt(ButtonLabels(0, 2)) < 0 Then
                                isInvalid = True
                            End If
                            If CInt(ButtonLabels(0, 3)) < 0 Then
                                isInvalid = True
                            End If
                            If CInt(ButtonLabels(0, 4)) < 0 Then
                                isInvalid = True
                            End If

                            ' For example, 'Gold;0;20;60;101' is rejected here because of its last
                            ' value.
                            If CInt(ButtonLabels(0, 1)) > 100 Then
                                isInvalid = True
                            End If
                            If CInt(ButtonLabels(0, 2)) > 100 Then
                                isInvalid = True
                            End If
                            If CInt(ButtonLabels(0, 3)) > 100 Then
                                isInvalid = True
                            End If
                            If CInt(ButtonLabels(0, 4)) > 100 Then
                                isInvalid = True
                            End If

                            If isInvalid = False Then
                                DocumentMetadata.Add(ButtonLabels(0, 0), ButtonLabels(0, 1) & ";" & ButtonLabels(0, 2) & ";" & ButtonLabels(0, 3) & ";" & ButtonLabels(0, 4))
                                loadedCount = loadedCount + 1
                            End If
                        Catch ex As SystemException
                        End Try
                    Catch lineEx As FileIO.MalformedLineException
                        ' MalformedLineException is not a SystemException, so it passes the inner
                        ' handler and is reported here with the parser's message; the While loop
                        ' then goes on with further lines.
                        ShowMessageDialog(My.Resources.ResourceStrings.txtWiersz & " " & lineEx.Message & " " & My.Resources.ResourceStrings.txt_Wiersz_jest_bledny, My.Resources.ResourceStrings.txtKomunikat, "Prinera ", "", "", "i"c, False)
                    End Try

                End While

            End Using

            ' Any Registration or Cyan entries read from the file are dropped, and Registration is
            ' re-added with fixed values. The list therefore holds exactly one Registration entry
            ' and no Cyan entry.
            DocumentMetadata.Remove("Registration")
            DocumentMetadata.Remove("Cyan")
            DocumentMetadata.Add("Registration", "0;0;0;100")

            'Aktualizuj klocki
            My.Forms.Form_Kolor.CBox_ListaSpot.DisplayMember = "Key"
            ' The combo box shows each entry's Key, and its items are what SaveSpotColors writes.
            My.Forms.Form_Kolor.CBox_ListaSpot.DataSource = New BindingSource(DocumentMetadata, Nothing)
            ' Saving right after loading rewrites the file without the lines rejected above.
            SaveSpotColors()
        End Sub

        ''' <summary>
        ''' Overwrites the spot color file with one line per item of the Form_Kolor combo box,
        ''' taking each item's text with '{' and '}' removed. Any failure, such as a folder that
        ''' cannot be written, is shown as a message instead of propagating.
        ''' </summary>
        Sub SaveSpotColors()
            'Zapis listy kolorow
            Try
                Dim I As Integer
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                Using writer As New System.IO.StreamWriter(BasePath & "\MODELE\mk_colors.txt")
                For I = 0 To My.Forms.Form_Kolor.CBox_ListaSpot.Items.Count - 1
                    Dim ec As String = My.Forms.Form_Kolor.CBox_ListaSpot.Items(I).ToString.Replace("{", "").ToString.Replace("}", "")
                    writer.WriteLine(ec)
                Next
                writer.Close()
                End Using
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Catch ex As Exception
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_definicji_kolorow_dodatkowych, My.Resources.ResourceStrings.txtKomunikat, "Prinera ", "", "", "!"c, False)
            End Try
        End Sub

        ''' <summary>
        ''' True only when the active layout has an even row count and the strip height is within
        ''' StripHeightLimit. With external strips on, the height is the selected template's
        ''' TemplateNamesC entry times ScaleFactor, rounded to five decimals; with them off, it is
        ''' the value of the height field. Example: 4 rows, external strips off, field value 5 and
        ''' limit 6 give True, while 3 rows give False whatever the height. With external strips on
        ''' and nothing selected, the result stays False. For any other ActiveSourceTab, rowCount
        ''' stays 0, which counts as even.
        ''' </summary>
        Function IsStripLayoutNeeded() As Boolean
            IsStripLayoutNeeded = False

            Dim rowCount As Integer = 0
            If ActiveSourceTab = "M700Prime" Then
                rowCount = App.Geometry.ImpositionState.PlateRowCount
            End If
            If ActiveSourceTab = "VP210" Then
                rowCount = Imposition.LayoutCalculator.ColumnCount
            End If

            If rowCount Mod 2 = 0 Then
                If My.Forms.Znaczniki_Paski.sb_PaskiZewnetrzne.Value = True And (My.Forms.Znaczniki_Paski.ListBox1.SelectedIndex >= 0) Then
                    ' The first list entry (index 0) reads TemplateNamesC at index 1, hence the
                    ' +1.
                    If Math.Round(CSng(App.Geometry.ImpositionState.TemplateNamesC(My.Forms.Znaczniki_Paski.ListBox1.SelectedIndex + 1) * ScaleFactor), 5) <= StripHeightLimit Then
                        IsStripLayoutNeeded = True
                    Else
                        IsStripLayoutNeeded = False
                    End If
                End If

                If My.Forms.Znaczniki_Paski.sb_PaskiZewnetrzne.Value = False Then
                    If Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_Paski_WysokoscKostki.Value) <= StripHeightLimit Then
                        IsStripLayoutNeeded = True
                    Else
                        IsStripLayoutNeeded = False
                    End If
                End If

            End If

        End Function

        ''' <summary>
        ''' Rewrites column 9 of the active file grid so that each file row reads "Tak" when the
        ''' imposition places it and "Nie" otherwise. The placement cells hold 1-based file row
        ''' numbers, with 0 meaning an empty slot.
        ''' </summary>
        Sub MarkUsedFiles()
            Dim column As Integer
            Dim plateRow As Integer
            Dim sheet As Integer = 0

            If ActiveSourceTab = "M700Prime" Then
                For fileRow = 0 To My.Forms.Form_Glowna.DGW_ListaPlikowI.Rows.Count - 1
                    ' Every row is reset first so that files no longer placed lose their mark; in
                    ' gripper single mode they all stay "Nie".
                    My.Forms.Form_Glowna.DGW_ListaPlikowI.Item(9, fileRow).Value = "Nie"
                Next
                If App.Geometry.ImpositionState.IsGripperSingleMode = False Then
                    For sheet = 1 To My.Forms.Form_Glowna.DGW_Arkusze.ColumnCount
                        For plateRow = 1 To App.Geometry.ImpositionState.PlateRowCount
                            For column = 1 To App.Geometry.ImpositionState.PlateColumnsCount
                                If My.Forms.Form_Glowna.DGW_ListaPlikowI.RowCount > 0 Then
                                    ' Each plate cell has two slots, 0 and 1. A nonzero value n
                                    ' refers to file row n - 1, so 3 marks the third row. The
                                    ' sheet is also flagged as having content; these flags are
                                    ' only set here, never cleared.
                                    If App.Geometry.ImpositionState.FoldMarkFlagGrid(column, plateRow, sheet, 0) <> 0 Then
                                        My.Forms.Form_Glowna.DGW_ListaPlikowI.Item(9, App.Geometry.ImpositionState.FoldMarkFlagGrid(column, plateRow, sheet, 0) - 1).Value = "Tak"
                                        App.Geometry.ImpositionState.ArrangementFlags(sheet) = True
                                    End If
                                    If App.Geometry.ImpositionState.FoldMarkFlagGrid(column, plateRow, sheet, 1) <> 0 Then
                                        My.Forms.Form_Glowna.DGW_ListaPlikowI.Item(9, App.Geometry.ImpositionState.FoldMarkFlagGrid(column, plateRow, sheet, 1) - 1).Value = "Tak"
                                        App.Geometry.ImpositionState.ArrangementFlags(sheet) = True
                                    End If
                                End If
                            Next
                        Next
                    Next
                End If
            End If
            If ActiveSourceTab = "VP210" Then
                For fileRow = 0 To My.Forms.Form_Glowna.DGW_ListaPlikowM.Rows.Count - 1
                    My.Forms.Form_Glowna.DGW_ListaPlikowM.Item(9, fileRow).Value = "Nie"
                Next
                ' With no VP210 files, the run button is disabled and nothing else is done.
                If My.Forms.Form_Glowna.DGW_ListaPlikowM.RowCount = 0 Then
                    My.Forms.Form_Glowna.ButtonX3_WykonajImpozycje_M.Enabled = False
                    Exit Sub
                Else
                    My.Forms.Form_Glowna.ButtonX3_WykonajImpozycje_M.Enabled = True
                End If

                If Imposition.LayoutCalculator.ValidatePageCount() = True Then
                    For fileRow = 0 To My.Forms.Form_Glowna.DataGridView_Skladka_M.RowCount - 1
                        ' Columns 5 through 4 + GroupSize / 2 hold file numbers, so GroupSize 8
                        ' scans columns 5 to 8. CInt rounds a half to even, so GroupSize 5 scans 2
                        ' columns and GroupSize 7 scans 4.
                        For C = 1 To CInt(Imposition.LayoutCalculator.GroupSize / 2)
                            If My.Forms.Form_Glowna.DGW_ListaPlikowM.RowCount > 0 Then
                                ' Rows whose KolumnaParzysta equals txtTak mark their files "Tak",
                                ' and other rows mark theirs "Nie". Rows are visited top to
                                ' bottom, so a file listed in several rows keeps the mark of the
                                ' last one.
                                If My.Forms.Form_Glowna.DataGridView_Skladka_M("KolumnaParzysta", fileRow).Value = My.Resources.ResourceStrings.txtTak Then
                                    If My.Forms.Form_Glowna.DataGridView_Skladka_M(C + 4, fileRow).Value <> 0 Then
                                        My.Forms.Form_Glowna.DGW_ListaPlikowM.Item(9, My.Forms.Form_Glowna.DataGridView_Skladka_M(C + 4, fileRow).Value - 1).Value = "Tak"
                                    End If
                                Else
                                    If My.Forms.Form_Glowna.DataGridView_Skladka_M(C + 4, fileRow).Value <> 0 Then
                                        My.Forms.Form_Glowna.DGW_ListaPlikowM.Item(9, My.Forms.Form_Glowna.DataGridView_Skladka_M(C + 4, fileRow).Value - 1).Value = "Nie"
                                    End If
                                End If
                            End If
                        Next
                    Next
                End If
            End If
        End Sub

    End Module
End Namespace
