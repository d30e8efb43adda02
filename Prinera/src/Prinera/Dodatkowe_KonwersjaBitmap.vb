' Converts a user-built list of bitmap files (BMP, JPG, TIFF, PNG, GIF) into single-page PDFs with
' DynamicPDF, and can also merge all pages into one combined PDF. Files enter the list by picking
' files, scanning a folder or drag and drop, and can be reordered before conversion.
' Button_Polacz_Click walks the list in order: it sizes each page from pixels and PPI or from user
' dimensions, optionally sets a trim box, and saves through SettingsExport.SettingsExporter. The
' Przerwac field is shared between the Escape key handler and that loop, which polls it through
' Application.DoEvents to offer cancelling between files.
Imports System.IO
Imports System.ComponentModel
Imports O2S.Components.PDFRender4NET
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Text.ASCIIEncoding
Imports O2S.Components.PDFView4NET
Imports System.Windows.Forms.ListBox


Namespace Prinera
Public Class Dodatkowe_KonwersjaBitmap
    ''' <summary>
    ''' Abort request flag: set by Escape in the KeyDown handler, read and cleared by the conversion
    ''' loop, and reset on load.
    ''' </summary>
    Dim Przerwac As Boolean = False

    Private Sub ButtonX_Usun_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonX_Usun.Click
        ' The index is captured before removal so the selection can be put back near the same
        ' position afterwards.
        Dim MySelectedIndex As Integer = ListaPlikow.SelectedIndex
        Try
            ListaPlikow.Sorted = False
            If ListaPlikow.Items.Count > 0 Then
                ' With no selection SelectedIndex is -1, so RemoveAt throws and the empty Catch
                ' leaves the list unchanged.
                ListaPlikow.Items.RemoveAt(ListaPlikow.SelectedIndex)
                If ListaPlikow.Items.Count > 0 Then
                    Button_Polacz.Enabled = True
                Else
                    Button_Polacz.Enabled = False
                End If
            End If
            ListaPlikow.Sorted = False
        Catch ex As Exception
        End Try
        Lbl_ListaPlikow.Text = My.Resources.ResourceStrings.txtListaPlikow & ":" & ListaPlikow.Items.Count & " sztuk"
        Try
            ' After the last item is removed the saved index equals Count and is out of range, so
            ' the Catch selects the new last item instead; on an empty list that is -1, which
            ' clears the selection.
            ListaPlikow.SelectedIndex = MySelectedIndex
        Catch ex As Exception
            ListaPlikow.SelectedIndex = ListaPlikow.Items.Count - 1
        End Try
        ListaPlikow.Select()
    End Sub

    Private Sub Button_Polacz_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Polacz.Click
        Dim PlikPolaczony As String = ""
        ' In merge mode the output path is asked for before any work, so cancelling the dialog
        ' ends the run with nothing converted.
        If SB_Polacz.Value Then
            If ListaPlikow.SelectedItem IsNot Nothing Then
                SaveFileDialog1.InitialDirectory = Path.GetDirectoryName(CStr(ListaPlikow.SelectedItem))
            End If
            SaveFileDialog1.FileName = ""
            If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            PlikPolaczony = SaveFileDialog1.FileName
        End If
        Przerwac = False
        CP.Visible = True
        CP.Value = 1
        ' Value starts at 1 and rises by one per successfully saved file, against a maximum of the
        ' file count.
        CP.Maximum = ListaPlikow.Items.Count
        Dim DokumentPolaczony As New ceTe.DynamicPDF.Merger.MergeDocument()
        ListaPlikowError.Items.Clear()
        SplitContainer1.SplitterDistance = 543
        Lbl_ListaPlikowError.Visible = False
        Tlp2.Visible = False
        For i As Integer = 0 To ListaPlikow.Items.Count - 1
            ' DoEvents lets a pending Escape key reach the KeyDown handler, so the flag is only
            ' checked between files, never in the middle of one.
            Application.DoEvents()
            If Przerwac Then
                ' OK from the dialog ends the run early, restores the UI and shows any errors
                ' collected so far; the merged document is not saved on this path.
                If SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                    CP.Value = 0
                    CP.Visible = False
                    Przerwac = False
                    Tlp2.Visible = True
                    If ListaPlikowError.Items.Count > 0 Then
                        Lbl_ListaPlikowError.Visible = True
                        Lbl_ListaPlikowError.Text = My.Resources.ResourceStrings.txtBlad & ":" & ListaPlikowError.Items.Count & " sztuk"
                        SplitContainer1.SplitterDistance = CInt(SplitContainer1.Width / 2)
                    End If
                    Exit Sub
                End If
                ' Declining the dialog clears the flag and the current file is processed as usual.
                Przerwac = False
            End If
            Try
                Cursor.Current = Cursors.WaitCursor
                Dim Dokument As New ceTe.DynamicPDF.Document()
                Dim Strona As New ceTe.DynamicPDF.Page()
                Dim Obraz As New ceTe.DynamicPDF.PageElements.Image(ceTe.DynamicPDF.Imaging.ImageData.GetImage(CStr(ListaPlikow.Items(i))), 0, 0)
                If Not SB_RozmiarWlasny.Value Then
                    ' Pixels divided by PPI gives inches, and about 72 points per inch gives the
                    ' page size; for example a 3000 x 2400 image at 300 PPI gives a page of about
                    ' 720 x 576 points.
                    Strona = New ceTe.DynamicPDF.Page(CSng(CDbl(Obraz.ImageData.Width / NUD_PPI.Value) * 71.999999999999), CSng(CDbl(Obraz.ImageData.Height / NUD_PPI.Value) * 71.999999999999), 0)
                Else
                    ' HW and VW are scaled by UnitScale. The proportional switches are kept
                    ' mutually exclusive by their ValueChanged handlers, so exactly one of these
                    ' three cases runs.
                    If Not sb_H_prop.Value And Not sb_V_prop.Value Then
                        Strona = New ceTe.DynamicPDF.Page(CSng(CSng(HW.Value) * SettingsExport.SettingsExporter.UnitScale), CSng(CSng(VW.Value) * SettingsExport.SettingsExporter.UnitScale), 0)
                    End If
                    If Not sb_H_prop.Value And sb_V_prop.Value Then
                        ' Height follows the image aspect ratio: HW = 100 with a 2000 x 1000 image
                        ' gives a height of 100 x 0.5 = 50 before UnitScale.
                        Strona = New ceTe.DynamicPDF.Page(CSng(CSng(HW.Value) * SettingsExport.SettingsExporter.UnitScale), CSng(CDbl(HW.Value) * (Obraz.ImageData.Height / Obraz.ImageData.Width) * SettingsExport.SettingsExporter.UnitScale), 0)
                    End If
                    If sb_H_prop.Value And Not sb_V_prop.Value Then
                        ' Width follows the image aspect ratio: VW = 100 with a 2000 x 1000 image
                        ' gives a width of 100 x 2 = 200 before UnitScale.
                        Strona = New ceTe.DynamicPDF.Page(CSng(CDbl(VW.Value) * (Obraz.ImageData.Width / Obraz.ImageData.Height) * SettingsExport.SettingsExporter.UnitScale), CSng(CSng(VW.Value) * SettingsExport.SettingsExporter.UnitScale), 0)
                    End If
                End If
                ' The image is stretched to fill the whole page; in the proportional cases it
                ' keeps its aspect ratio, but with two fixed sizes it may be distorted.
                Obraz.Width = Strona.Dimensions.Width
                Obraz.Height = Strona.Dimensions.Height
                Obraz.Angle = 0
                Strona.Elements.Add(Obraz)
                Dim PlikWyjsciowy As String
                If sb_Trim.Value Then
                    Dim Wymiary As ceTe.DynamicPDF.PageDimensions = Strona.Dimensions
                    ' Copies the page edge and body into extended dimensions with zero margins, so
                    ' a trim box can be added without changing the page size.
                    Dim WymiarySpad As New ceTe.DynamicPDF.ExtendedPageDimensions(Wymiary.Edge, Wymiary.Body) With {.TopMargin = 0, .BottomMargin = 0, .LeftMargin = 0, .RightMargin = 0}
                    WymiarySpad.TrimBox.Width = Strona.Dimensions.Width
                    WymiarySpad.TrimBox.Height = Strona.Dimensions.Height
                    ' The trim box is inset by the bleed value on every side; for a 600 x 800 page
                    ' and an inset of 9 it spans Left 9, Right 591, Top 9, Bottom 791.
                    WymiarySpad.TrimBox.Top = CSng(di_Spad.Value) * SettingsExport.SettingsExporter.UnitScale
                    WymiarySpad.TrimBox.Bottom = Strona.Dimensions.Height - CSng(di_Spad.Value) * SettingsExport.SettingsExporter.UnitScale
                    WymiarySpad.TrimBox.Left = CSng(di_Spad.Value) * SettingsExport.SettingsExporter.UnitScale
                    WymiarySpad.TrimBox.Right = Strona.Dimensions.Width - CSng(di_Spad.Value) * SettingsExport.SettingsExporter.UnitScale
                    Strona.Dimensions = WymiarySpad
                End If
                ' Extra decoration is added only when the exporter reports merging as enabled, and
                ' it goes in before the page is added to either document.
                If SettingsExport.SettingsExporter.IsMergeEnabled Then
                    SettingsExport.SettingsExporter.DecorateWithSecondaryArea(Strona)
                End If
                Dokument.Pages.Add(Strona)
                If SB_Polacz.Value Then
                    ' The same Strona object goes into both the single-file document and the
                    ' merged document.
                    DokumentPolaczony.Pages.Add(Strona)
                End If
                PlikWyjsciowy = ""
                If Not SB_ZapisujWPodfolderze.Value Then
                    PlikWyjsciowy = Path.GetDirectoryName(CStr(ListaPlikow.Items(i))) & "" & Path.GetFileNameWithoutExtension(CStr(ListaPlikow.Items(i))) & Replace(Path.GetExtension(CStr(ListaPlikow.Items(i))), "", "") & ""
                Else
                    ' In subfolder mode the target directory is created first if missing, so
                    ' SaveDocument has somewhere to write.
                    If Not Directory.Exists(Path.GetDirectoryName(CStr(ListaPlikow.Items(i))) & "") Then
                        Directory.CreateDirectory(Path.GetDirectoryName(CStr(ListaPlikow.Items(i))) & "")
                    End If
                    PlikWyjsciowy = Path.GetDirectoryName(CStr(ListaPlikow.Items(i))) & "" & Path.GetFileNameWithoutExtension(CStr(ListaPlikow.Items(i))) & Replace(Path.GetExtension(CStr(ListaPlikow.Items(i))), "", "") & ""
                End If
                SettingsExport.SettingsExporter.SaveDocument(Dokument, PlikWyjsciowy, False)
                CP.Value = CP.Value + 1
                Me.Refresh()
            Catch ex As Exception
                ' Any failure for a file, whether loading, sizing or saving, records the file in
                ' the error list and skips the counter increment; the loop then moves on to the
                ' next file.
                ListaPlikowError.Items.Add(ListaPlikow.Items(i))
            End Try
            Przerwac = False
        Next
        If SB_Polacz.Value Then
            ' The merged file is written after the loop and contains only pages that were built
            ' without an exception.
            SettingsExport.SettingsExporter.SaveDocument(DokumentPolaczony, PlikPolaczony, False)
        End If
        Tlp2.Visible = True
        If ListaPlikowError.Items.Count > 0 Then
            Lbl_ListaPlikowError.Visible = True
            Lbl_ListaPlikowError.Text = My.Resources.ResourceStrings.txtBlad & ":" & ListaPlikowError.Items.Count & " sztuk"
            ' When there are errors the splitter is moved to the middle so the error list becomes
            ' visible next to the main list.
            SplitContainer1.SplitterDistance = CInt(SplitContainer1.Width / 2)
        Else
            Lbl_ListaPlikowError.Visible = False
            SplitContainer1.SplitterDistance = 543
        End If
        If SB_Polacz.Value Then
            Try
                ' Opens the merged PDF and then its folder; any failure to launch them is ignored.
                Process.Start(PlikPolaczony)
                Process.Start(Path.GetDirectoryName(PlikPolaczony))
            Catch ex As Exception
            End Try
        End If
        Przerwac = False
        CP.Value = 0
        CP.Visible = False
        Me.Refresh()
    End Sub

    Private Sub CP_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CP.VisibleChanged
        ' Showing CP switches the form into run mode, and hiding it restores normal mode, so the
        ' conversion loop only has to toggle CP.Visible. CancelButton is cleared during the run so
        ' Escape does not trigger BTB_Anuluj.
        If CP.Visible Then
            EP1.Visible = False
            Button_Polacz.Visible = False
            TLP.Dock = DockStyle.Fill
            Me.CancelButton = Nothing
            Cursor.Current = Cursors.WaitCursor
        Else
            TLP.Dock = DockStyle.None
            EP1.Visible = True
            Button_Polacz.Visible = True
            Me.CancelButton = BTB_Anuluj
            Cursor.Current = Cursors.Default
        End If
        Me.Refresh()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonX1.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            Cursor.Current = Cursors.WaitCursor
            ' Only files whose extension matches the list below, compared in lower case, are
            ' added. Duplicates are not checked, so running the scan twice adds each file twice.
            For Each Plik As String In Directory.GetFiles(FolderBrowserDialog1.SelectedPath, "")
                If LCase(Path.GetExtension(Plik)) = ".bmp" Or LCase(Path.GetExtension(Plik)) = ".jpg" Or LCase(Path.GetExtension(Plik)) = ".tiff" Or LCase(Path.GetExtension(Plik)) = ".png" Or LCase(Path.GetExtension(Plik)) = ".tif" Or LCase(Path.GetExtension(Plik)) = ".gif" Then
                    ListaPlikow.Items.Add(Plik)
                End If
            Next
        End If
        Lbl_ListaPlikow.Text = My.Resources.ResourceStrings.txtListaPlikow & ":" & ListaPlikow.Items.Count & " sztuk"
        If ListaPlikow.Items.Count > 0 Then
            Button_Polacz.Enabled = True
        Else
            Button_Polacz.Enabled = False
        End If
        Me.Refresh()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Button_Otworz1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Otworz1.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Cursor.Current = Cursors.WaitCursor
            ' Selected files are appended as chosen, with no extension check or duplicate check
            ' here.
            For Each Plik As String In OpenFileDialog1.FileNames
                ListaPlikow.Items.Add(Plik)
            Next
            ListaPlikow.Sorted = False
        End If
        If ListaPlikow.Items.Count > 0 Then
            Button_Polacz.Enabled = True
        Else
            Button_Polacz.Enabled = False
        End If
        Lbl_ListaPlikow.Text = My.Resources.ResourceStrings.txtListaPlikow & ":" & ListaPlikow.Items.Count & " sztuk"
        Me.Refresh()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub cbPPI_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cb60.CheckedChanged, cb72.CheckedChanged, cb96.CheckedChanged, cb150.CheckedChanged, cb200.CheckedChanged, cb220.CheckedChanged, cb300.CheckedChanged, cb350.CheckedChanged, cb600.CheckedChanged
        ' sender is late-bound, and its caption is converted with CInt, so each of these check
        ' boxes must carry a whole-number caption. Unchecking events are ignored, so only the
        ' newly checked box sets the PPI.
        If sender.Checked = True Then
            NUD_PPI.Value = CInt(sender.Text)
        End If
    End Sub

    Private Sub SB_RozmiarWlasny_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SB_RozmiarWlasny.ValueChanged
        If SB_RozmiarWlasny.Value = False Then
            ' Collapsing one panel of a SplitContainer expands the other, so each branch swaps
            ' which set of size controls is shown.
            SC2.Panel2Collapsed = True
        Else
            SC2.Panel1Collapsed = True
        End If
    End Sub

    Private Sub Dodatkowe_KonwersjaBitmap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The form stays invisible until the Shown handler raises its opacity, which hides the
        ' setup below from view.
        Me.Opacity = 0
        SettingsExport.SettingsExporter.ApplyColorScheme(Me)
        ListaPlikow.Items.Clear()
        ListaPlikowError.Items.Clear()
        sb_Trim.Value = False
        sb_H_prop.Value = False
        sb_V_prop.Value = False
        di_Spad.Enabled = sb_Trim.Value
        If SB_RozmiarWlasny.Value = False Then
            SC2.Panel2Collapsed = True
        Else
            SC2.Panel1Collapsed = True
        End If
        If ListaPlikow.Items.Count > 0 Then Button_Polacz.Enabled = True Else Button_Polacz.Enabled = False
        Lbl_ListaPlikow.Text = My.Resources.ResourceStrings.txtListaPlikow & ":" & ListaPlikow.Items.Count & " sztuk"
        EP1.Expanded = False
        ' Manual PPI entry is enabled only while the custom option is checked;
        ' cbWlasna_CheckedChanged keeps this in sync later.
        NUD_PPI.Enabled = cbWlasna.Checked
        Przerwac = False
    End Sub

    Private Sub CloseWithNoResult(sender As Object, e As EventArgs)
        ' Setting DialogResult to No before closing makes a caller's ShowDialog return No.
        Me.DialogResult = DialogResult.No
        Me.Close()
    End Sub

#Region "----Properties----"
    Private Sub sb_H_prop_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles sb_H_prop.ValueChanged
        ' Turning one proportional switch on turns the other off, and that raises the other
        ' handler, which shows its size field again.
        If sb_H_prop.Value = True And sb_V_prop.Value = True Then
            sb_V_prop.Value = False
        End If
        ' When width follows the aspect ratio, only VW is used, so HW is hidden.
        HW.Visible = Not (sb_H_prop.Value)
    End Sub

    Private Sub sb_V_prop_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles sb_V_prop.ValueChanged
        If sb_V_prop.Value = True And sb_H_prop.Value = True Then
            sb_H_prop.Value = False
        End If
        ' When height follows the aspect ratio, only HW is used, so VW is hidden.
        VW.Visible = Not (sb_V_prop.Value)
    End Sub

    Private Sub sb_Trim_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles sb_Trim.ValueChanged
        di_Spad.Enabled = sb_Trim.Value
    End Sub
#End Region

    Private Sub EP1_ExpandedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles EP1.ExpandedChanged
        If EP1.Expanded Then
            ' While expanded, the panel body takes its colour from Form_Glowna.CP_FilePDF_i; when
            ' collapsed it matches its own title colours.
            EP1.Style.BackColor1.Color = Form_Glowna.CP_FilePDF_i.ChunkColor
            EP1.Style.BackColor2.Color = Form_Glowna.CP_FilePDF_i.ChunkColor
        Else
            EP1.Style.BackColor1.Color = EP1.TitleStyle.BackColor1.Color
            EP1.Style.BackColor2.Color = EP1.TitleStyle.BackColor2.Color
        End If
    End Sub
    Private Sub Dodatkowe_KonwersjaBitmap_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Only raises the flag; the conversion loop decides what to do with it at its next
        ' DoEvents check.
        If e.KeyCode = Keys.Escape Then Przerwac = True
    End Sub

#Region "--- Drag and Drop ---"
    Private Sub Dodatkowe_KonwersjaBitmap_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles Me.DragDrop
        Cursor.Current = Cursors.WaitCursor
        Dim MyFiles() As String
        ' Assign the files to an array. 
        MyFiles = (e.Data.GetData(DataFormats.FileDrop, True))
        ' Loop through the array and add the files to the list. 
        For Each file In MyFiles
            ' All dropped paths are appended without an extension check or duplicate check;
            ' filtering happens only in DragOver, and only on the first file.
            ListaPlikow.Items.Add(file)
        Next
        ListaPlikow.Sorted = False
        Lbl_ListaPlikow.Text = My.Resources.ResourceStrings.txtListaPlikow & ":" & ListaPlikow.Items.Count & " sztuk"
        If ListaPlikow.Items.Count > 0 Then Button_Polacz.Enabled = True Else Button_Polacz.Enabled = False
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Dodatkowe_KonwersjaBitmap_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles Me.DragOver
        Dim MyFiles() As String
        MyFiles = (e.Data.GetData(DataFormats.FileDrop, True))

        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            Dim Ext_Ok As Boolean = False
            ' Only the first dropped file decides whether the drop is accepted, so a mixed
            ' selection is judged by its first entry.
            If Path.GetExtension(MyFiles(0)).ToLower = ".bmp" Then Ext_Ok = True
            If Path.GetExtension(MyFiles(0)).ToLower = ".png" Then Ext_Ok = True
            If Path.GetExtension(MyFiles(0)).ToLower = ".jpg" Then Ext_Ok = True
            If Path.GetExtension(MyFiles(0)).ToLower = ".tif" Then Ext_Ok = True
            If Path.GetExtension(MyFiles(0)).ToLower = ".tiff" Then Ext_Ok = True
            If Path.GetExtension(MyFiles(0)).ToLower = ".gif" Then Ext_Ok = True
            If Ext_Ok Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub
#End Region

    Private Sub ButtonX_AZ_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonX_AZ.Click
        If ListaPlikow.Items.Count > 0 Then
            ' Setting Sorted to True sorts the items once; turning it back off keeps that order
            ' but stops automatic sorting, so later inserts and moves stay where they are put.
            ListaPlikow.Sorted = True
        End If
        ListaPlikow.Sorted = False
    End Sub

    Private Sub ButtonX_ZA_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonX_ZA.Click
        If ListaPlikow.Items.Count > 0 Then
            Dim MyListaTemp(ListaPlikow.Items.Count - 1) As Object
            ' Sorts ascending, copies the items out, reverses them and re-adds them with sorting
            ' off, so the descending order stays.
            ListaPlikow.Sorted = True
            ListaPlikow.Items.CopyTo(MyListaTemp, 0)
            Array.Reverse(MyListaTemp)
            ListaPlikow.Items.Clear()
            ListaPlikow.Sorted = False
            ListaPlikow.Items.AddRange(MyListaTemp)
            ListaPlikow.Sorted = False
        End If
    End Sub

    Private Sub ButtonX_MoveUp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonX_MoveUp.Click
        If ListaPlikow.Items.Count > 0 Then
            ListaPlikow.Sorted = False
            Dim MySelectedIndex As Integer = ListaPlikow.SelectedIndex - 1
            If MySelectedIndex >= 0 Then
                ' Puts a copy of the selected item one slot higher, removes the entry at the
                ' current selection, then selects the new slot; for example, the item at 3 moves
                ' to 2. The top item does nothing because the target index would be -1.
                ListaPlikow.Items.Insert(MySelectedIndex, ListaPlikow.SelectedItem)
                ListaPlikow.Items.RemoveAt(ListaPlikow.SelectedIndex)
                ListaPlikow.SelectedIndex = MySelectedIndex
            End If
            ListaPlikow.Sorted = False
        End If
    End Sub

    Private Sub ButtonX_MoveDown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonX_MoveDown.Click
        Try
            Dim MySelectedIndex As Integer = ListaPlikow.SelectedIndex + 1
            If MySelectedIndex <= ListaPlikow.Items.Count - 1 Then
                ' Inserts the copy two slots down, below the next item, removes the entry at the
                ' current selection, and selects the old index plus one; for example, the item at
                ' 1 of 4 is inserted at 3 and ends at 2. The bottom item is left unchanged by the
                ' bound check above.
                ListaPlikow.Items.Insert(MySelectedIndex + 1, ListaPlikow.SelectedItem)
                ListaPlikow.Items.RemoveAt(ListaPlikow.SelectedIndex)
                ListaPlikow.SelectedIndex = MySelectedIndex
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub Dodatkowe_KonwersjaBitmap_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        ' Makes the form visible. Decorations are turned off while it is open and turned back on
        ' in the Closing handler, so the two handlers form a pair.
        Me.Opacity = 100
        SettingsExport.SettingsExporter.DecorationsEnabled = False
    End Sub

    Private Sub Dodatkowe_KonwersjaBitmap_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        SettingsExport.SettingsExporter.DecorationsEnabled = True
    End Sub

    Private Sub cbWlasna_CheckedChanged(sender As Object, e As EventArgs) Handles cbWlasna.CheckedChanged
        NUD_PPI.Enabled = cbWlasna.Checked
    End Sub
End Class
End Namespace
