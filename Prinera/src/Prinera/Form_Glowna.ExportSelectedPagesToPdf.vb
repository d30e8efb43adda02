' Holds the main form's mouse handlers for four toggle buttons and an options button, plus an
' export that copies the grid's selected rows into a new PDF. Each toggle handler opens its dialog
' on a left click, flips the dialog's switch on a right click, and copies the switch into the
' button's Checked state. The export disables SettingsExporter decorations and checks the chosen
' name against the ImpositionState lists. It then retries output-file preparation and builds one
' page per selected row of tabela, either imported from a source PDF or blank. Finally it saves,
' opens the file and restores the progress controls of the active tab.
Imports System.Math
Imports System.IO
Imports System.Drawing.Printing
Imports DevComponents.DotNetBar

Imports Microsoft.VisualBasic.CallType
Imports ceTe.DynamicPDF
Imports System.IO.Compression
Imports Prinera.Form_Glowna
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Event Handler: ButtonX_Znaczniki
    ''' </summary>
    Private Sub HandleCutMarksMouseClick(d As Object, e As System.Windows.Forms.MouseEventArgs) Handles ButtonX_ZnacznikiWycinka.MouseUp
        ' A left click opens the dialog modally, so the switch is read only after the dialog
        ' closes; this handler alone also calls RecalculatePrintArea, in both branches.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Znaczniki_Wycinka.ShowDialog()
            ButtonX_ZnacznikiWycinka.Checked = Znaczniki_Wycinka.sb_WYCINKA.Value
            SettingsExporter.RecalculatePrintArea()
            ' Returns keyboard focus to the grid once the button work is done.
            tabela.Focus()
        End If

        ' A right click flips the switch without showing the dialog; SaveCutMarkSettings runs
        ' after the flip and before the button and print area are updated.
        If e.Button = Windows.Forms.MouseButtons.Right Then

            Znaczniki_Wycinka.sb_WYCINKA.Value = Not (Znaczniki_Wycinka.sb_WYCINKA.Value)
            SettingsExporter.SaveCutMarkSettings(My.Settings.Zestaw, False)
            ButtonX_ZnacznikiWycinka.Checked = Znaczniki_Wycinka.sb_WYCINKA.Value
            SettingsExporter.RecalculatePrintArea()
            tabela.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same left/right pattern as the handler above, without recalculating the print area.
    ''' </summary>
    Private Sub HandleFoldMarksMouseClick(d As Object, e As System.Windows.Forms.MouseEventArgs) Handles ButtonX_ZnacznikiFalcowanie.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Znaczniki_Falcowanie.ShowDialog()
            ButtonX_ZnacznikiFalcowanie.Checked = Znaczniki_Falcowanie.sb_FALCOWANIE.Value
            tabela.Focus()
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then

            Znaczniki_Falcowanie.sb_FALCOWANIE.Value = Not (Znaczniki_Falcowanie.sb_FALCOWANIE.Value)
            SettingsExporter.SaveFoldingSettings(My.Settings.Zestaw, False)

            ButtonX_ZnacznikiFalcowanie.Checked = Znaczniki_Falcowanie.sb_FALCOWANIE.Value

            tabela.Focus()
        End If

    End Sub

    Private Sub HandleReductionMarksMouseClick(d As Object, e As System.Windows.Forms.MouseEventArgs) Handles ButtonX_ZnacznikiRedukcja.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Znaczniki_Redukcja.ShowDialog()
            ButtonX_ZnacznikiRedukcja.Checked = Znaczniki_Redukcja.sb_REDUKCJA.Value
            tabela.Focus()
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then

            Znaczniki_Redukcja.sb_REDUKCJA.Value = Not (Znaczniki_Redukcja.sb_REDUKCJA.Value)
            SettingsExporter.SaveReductionSettings(My.Settings.Zestaw, False)

            ButtonX_ZnacznikiRedukcja.Checked = Znaczniki_Redukcja.sb_REDUKCJA.Value

            tabela.Focus()
        End If

    End Sub

    Private Sub HandleSignatureMarksMouseClick(d As Object, e As System.Windows.Forms.MouseEventArgs) Handles ButtonX_ZnacznikiSygnaturaG.MouseUp

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Znaczniki_Sygnatura.ShowDialog()
            ButtonX_ZnacznikiSygnaturaG.Checked = Znaczniki_Sygnatura.sb_SYGNATURA.Value
            tabela.Focus()
        End If


        If e.Button = Windows.Forms.MouseButtons.Right Then

            Znaczniki_Sygnatura.sb_SYGNATURA.Value = Not (Znaczniki_Sygnatura.sb_SYGNATURA.Value)
            SettingsExporter.SaveSignatureSettings(My.Settings.Zestaw, False)
            ButtonX_ZnacznikiSygnaturaG.Checked = Znaczniki_Sygnatura.sb_SYGNATURA.Value

            tabela.Focus()
        End If
    End Sub

    Private Sub ShowSettingsMenuOnMouseClick(d As Object, e As System.Windows.Forms.MouseEventArgs) Handles ButtonX_ZnacznikiOpcje.MouseUp

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Opens the popup menu at the cursor's current screen position.
            MenuOpcjeiUstawienia.Popup(Windows.Forms.Control.MousePosition)
        End If
    End Sub

    '''<summary>Event Handler</summary>
    Private Sub ExportSelectedPagesToPdf(d As Object, e As System.EventArgs) Handles Button_TrimOryginal.Click


        ' Decorations stay off for the whole export and are set back to True at the end on every
        ' path, including a cancelled dialog.
        SettingsExporter.DecorationsEnabled = False
        SaveFileDialog1.InitialDirectory = ImpositionState.SourceDirectory
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' The active tab is compared with two looked-up strings to pick one of two sets of
            ' progress controls; if neither matches, no progress controls are shown or updated.
            If SettingsExporter.ActiveSourceTab = StringTable.LookupString(71346) Then
                CP_FilePDF_i.Maximum = 1
                CP_FilePDF_i.Value = 1
                CP_PagePDF_i.Value = 0
                CP_FilePDF_i.Visible = True
                CP_PagePDF_i.Visible = True
                DGW_ListaPlikowI.Visible = False
                ' Collapsing row 0 and giving row 1 a height of 100 hides the file list area and
                ' shows the progress bars; the cleanup below swaps them back.
                TLP_OpenPDF_i.RowStyles(0).Height = 0
                TLP_OpenPDF_i.RowStyles(1).Height = 100

            End If

            If SettingsExporter.ActiveSourceTab = StringTable.LookupString(71436) Then
                CP_FilePDF_m.Maximum = 1
                CP_FilePDF_m.Value = 1
                CP_PagePDF_m.Value = 0
                CP_FilePDF_m.Visible = True
                CP_PagePDF_m.Visible = True
                DGW_ListaPlikowM.Visible = False
                TLP_OpenPDF_m.RowStyles(0).Height = 0
                TLP_OpenPDF_m.RowStyles(1).Height = 100

            End If

            Dim NazwaPlikuDoZapisu As String = SaveFileDialog1.FileName


            ' The name is rejected when it is in RecentFilesList or in SkippedFilesList.
            Dim prawid_ok As Boolean = True
            If ImpositionState.RecentFilesList.Contains(NazwaPlikuDoZapisu) Then prawid_ok = False
            If ImpositionState.SkippedFilesList.Contains(NazwaPlikuDoZapisu) Then prawid_ok = False

            If prawid_ok Then
                ' Retries preparation until it succeeds or the file reports locked; the same flag
                ' is read again after the loop to choose the branch.
                Do While Not ImpositionState.TryPrepareOutputFile(NazwaPlikuDoZapisu)
                    If ImpositionState.IsOutputFileLocked Then Exit Do
                Loop

                If ImpositionState.IsOutputFileLocked Then
                    ' When the target is locked, nothing is written and the folder of the chosen
                    ' path is opened instead.
                    System.Diagnostics.Process.Start(Path.GetDirectoryName(NazwaPlikuDoZapisu))

                Else
                    ' Both maxima use the full row count because the loop visits every row and
                    ' sets progress by row index; with 10 rows and only rows 3 and 7 selected, the
                    ' bar still runs from 1 to 10.
                    CP_PagePDF_m.Maximum = tabela.RowCount
                    CP_PagePDF_i.Maximum = tabela.RowCount
                    Dim docx As New ceTe.DynamicPDF.Document
                    For i = 0 To tabela.RowCount - 1
                        If SettingsExporter.ActiveSourceTab = StringTable.LookupString(71346) Then CP_PagePDF_i.Value = i + 1
                        If SettingsExporter.ActiveSourceTab = StringTable.LookupString(71436) Then CP_PagePDF_m.Value = i + 1
                        If tabela.Rows(i).Selected Then
                            Label_nazwa.Text = My.Resources.ResourceStrings.txtZapisuje_strone & " [" & (i + 1) & "/" & tabela.SelectedRows.Count
                            Label_nazwa.Refresh()
                            ' A non-empty column 6 is treated as a source PDF path whose page,
                            ' taken from column 1, is imported; Val turns non-numeric text into 0.
                            If tabela.Item(6, i).Value <> "" Then
                                Dim p_Orginal_nr = CInt(Val(tabela.Item(1, i).Value))
                                Dim docP = New ceTe.DynamicPDF.Merger.PdfDocument(CStr(tabela.Item(6, i).Value))
                                Dim pageP = docP.GetPage(p_Orginal_nr)
                                ' The imported area sits at 0,0 with scale 1, and a new page of
                                ' the same width and height is created to hold it.
                                Dim pageAreap_Orginal = New ceTe.DynamicPDF.Merger.ImportedPageArea(pageP, 0, 0, 1)
                                Dim pageP_Orginal = New ceTe.DynamicPDF.Page(pageAreap_Orginal.Width, pageAreap_Orginal.Height, 0)
                                ' Runs before SettingsExporter.CurrentPage is read below, so the
                                ' size given to the page depends on this call.
                                SettingsExporter.TryMeasureFilePage(CStr(tabela.Item(6, i).Value), CInt(Val(tabela.Item(1, i).Value)), False)
                                Dim rozmiar_calego As PageDimensions = pageP_Orginal.Dimensions
                                Dim eD As ExtendedPageDimensions = SettingsExporter.CurrentPage
                                ' The page size is replaced with CurrentPage, so the saved page
                                ' takes its size from the measurement rather than from the
                                ' imported area.
                                pageP_Orginal.Dimensions = eD
                                pageP_Orginal.Elements.Add(pageAreap_Orginal)
                                ' The secondary area is applied only when merging is enabled, and
                                ' only after the imported content has been added.
                                If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(pageP_Orginal)
                                docx.Pages.Add(pageP_Orginal)
                            Else

                                ' A blank page is created instead, and it is kept in shared
                                ' ImpositionState.SourcePage, which is replaced on each such row.
                                ' Width is (NUD_HNetto_i + NUD_Sl_i + NUD_Sp_i) * UnitScale; for
                                ' example, 210, 3 and 3 with a scale of 2 give 432.
                                ImpositionState.SourcePage = New ceTe.DynamicPDF.Page(((NUD_HNetto_i.Value + NUD_Sl_i.Value + NUD_Sp_i.Value) * SettingsExporter.UnitScale), ((NUD_VNetto_i.Value + NUD_Sg_i.Value + NUD_Sd_i.Value) * SettingsExporter.UnitScale), 0)
                                If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)
                                docx.Pages.Add(ImpositionState.SourcePage)

                            End If
                        End If 'Selected
                    Next
                    ' All collected pages are saved in one call after the loop; if no row is
                    ' selected, the document holds no pages.
                    SettingsExporter.SaveDocument(docx, NazwaPlikuDoZapisu, False)


                    ' Opens the saved file with the shell's default handler.
                    System.Diagnostics.Process.Start(Path.GetFullPath(NazwaPlikuDoZapisu))

                End If
            Else
                ' A name found in either list gets a warning, and nothing is written.
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNazwa_zajeta & vbCrLf & My.Resources.ResourceStrings.txtPodaj_inna_nazwa_pliku, My.Resources.ResourceStrings.txtOstrzezenie, vbOKOnly + vbExclamation, "", "", "?"c, False)
            End If

        End If
        ' Cleanup runs whether or not the dialog was confirmed: it clears the label, turns
        ' decorations back on, resets the active tab's progress controls and shows its file list
        ' again.
        Label_nazwa.Text = ""
        SettingsExporter.DecorationsEnabled = True

        If SettingsExporter.ActiveSourceTab = StringTable.LookupString(71346) Then
            CP_FilePDF_i.Value = 0
            CP_PagePDF_i.Value = 0
            CP_FilePDF_i.Visible = False
            CP_PagePDF_i.Visible = False
            DGW_ListaPlikowI.Visible = True
            TLP_OpenPDF_i.RowStyles(0).Height = 100
            TLP_OpenPDF_i.RowStyles(1).Height = 0

        End If
        If SettingsExporter.ActiveSourceTab = StringTable.LookupString(71436) Then
            CP_FilePDF_m.Value = 0
            CP_PagePDF_m.Value = 0
            CP_FilePDF_m.Visible = False
            CP_PagePDF_m.Visible = False
            DGW_ListaPlikowM.Visible = True
            TLP_OpenPDF_m.RowStyles(0).Height = 100
            TLP_OpenPDF_m.RowStyles(1).Height = 0

        End If

        Me.Refresh()
        ' Puts the cursor back to the default shape.
        Cursor.Current = Cursors.Default

    End Sub

End Class
End Namespace
