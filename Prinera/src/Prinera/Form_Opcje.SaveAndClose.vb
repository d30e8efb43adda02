' Saves the options dialog when OK is clicked. It writes the paper-size grid and the board-size
' grid to pipe-delimited text files under SettingsExporter.BasePath, each file starting with a
' count line. It then exports settings, refills the main form's paper and board combo boxes while
' keeping their selections, and stores and applies the chosen PDF version before closing. Each
' file write sits in its own Try, so a failure on one shows a dialog and the rest still runs.
Imports System.IO
Imports ceTe.DynamicPDF
Imports DevComponents.DotNetBar.Controls
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Public Class Form_Opcje
    Inherits DevComponents.DotNetBar.Office2007Form

    Private Sub SaveAndClose(sender As Object, e As EventArgs) Handles btn_OK.Click
        Dim i As Integer
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim x As String
            ' The first line written is the grid's full RowCount, which includes rows that the
            ' loop below skips.
            Using stream As New StreamWriter(SettingsExporter.BasePath & "Papiery_rozmiar.txt")
            stream.WriteLine(DGWX_RozmiaryPapierow.RowCount)
            For i = 0 To DGWX_RozmiaryPapierow.RowCount - 1
                ' A row is skipped only when its first three cells all compare equal to Nothing;
                ' the two checkbox columns are not tested.
                If DGWX_RozmiaryPapierow.Item(1, i).Value = Nothing And DGWX_RozmiaryPapierow.Item(2, i).Value = Nothing And DGWX_RozmiaryPapierow.Item(0, i).Value = Nothing Then
                Else
                    ' Builds, for example, "A4|210|297|" from the three text cells, then appends
                    ' one marker for column 3 and one for column 4 with no separator between them.
                    x = Convert.ToString(DGWX_RozmiaryPapierow.Item(0, i).Value) & "|"
                    x = x & Convert.ToString(DGWX_RozmiaryPapierow.Item(1, i).Value) & "|"
                    x = x & Convert.ToString(DGWX_RozmiaryPapierow.Item(2, i).Value) & "|"
                    ' A checked column 3 appends "Kolor"; an unchecked one appends the looked-up
                    ' string instead.
                    If DGWX_RozmiaryPapierow.Item(3, i).Value = True Then
                        x = x & "Kolor"
                    Else
                        x = x & StringTable.StringTable.LookupString(100468)
                    End If
                    If DGWX_RozmiaryPapierow.Item(4, i).Value = True Then
                        x = x & "BW"
                    Else
                        x = x & StringTable.StringTable.LookupString(3186)
                    End If
                    stream.WriteLine(x)
                End If
            Next i
            End Using
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_papierow, My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
        End Try

        ' A separate Try, so the board file is still attempted after the paper file fails.
        Try
            Cursor.Current = Cursors.WaitCursor
            Using stream As New StreamWriter(SettingsExporter.BasePath & "Płyty_rozmiar.txt")
            stream.WriteLine(DGWX_RozmiaryPlyt.RowCount)
            For i = 0 To DGWX_RozmiaryPlyt.RowCount - 1
                ' Board rows are skipped only when all five cells compare equal to Nothing.
                If DGWX_RozmiaryPlyt.Item(1, i).Value = Nothing And DGWX_RozmiaryPlyt.Item(2, i).Value = Nothing And DGWX_RozmiaryPlyt.Item(0, i).Value = Nothing And DGWX_RozmiaryPlyt.Item(3, i).Value = Nothing And DGWX_RozmiaryPlyt.Item(4, i).Value = Nothing Then
                Else
                    Dim x As String
                    ' All five cells are joined with pipes and no trailing pipe, for example
                    ' "a|b|c|d|e".
                    x = Convert.ToString(DGWX_RozmiaryPlyt.Item(0, i).Value) & "|"
                    x = x & Convert.ToString(DGWX_RozmiaryPlyt.Item(1, i).Value) & "|"
                    x = x & Convert.ToString(DGWX_RozmiaryPlyt.Item(2, i).Value) & "|"
                    x = x & Convert.ToString(DGWX_RozmiaryPlyt.Item(3, i).Value) & "|"
                    x = x & Convert.ToString(DGWX_RozmiaryPlyt.Item(4, i).Value)
                    stream.WriteLine(x)
                End If
            Next i
            End Using
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_plyt, My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
        End Try
        SettingsExporter.ExportSettings()
        Form_Glowna.Wyrownaj_ustawienia_na_arkuszach(ImpositionState.ActiveSheetIndex)
        ' Selected indexes are captured before the lists are refilled so they can be restored
        ' afterward.
        Dim papierI As Integer = Form_Glowna.CB_papier_I.SelectedIndex
        Dim papierC As Integer = Form_Glowna.CB_papier_cyfra.SelectedIndex
        SettingsExporter.FillPaperSizes()
        Try
            ' If the old index is no longer valid for the refilled list, the setter throws and the
            ' selection falls back to the first item.
            Form_Glowna.CB_papier_I.SelectedIndex = papierI
        Catch ex As Exception
            Form_Glowna.CB_papier_I.SelectedIndex = 0
        End Try
        Try
            Form_Glowna.CB_papier_cyfra.SelectedIndex = papierC
        Catch ex As Exception
            Form_Glowna.CB_papier_cyfra.SelectedIndex = 0
        End Try
        Dim plytaI As Integer = Form_Glowna.CB_plyty_I.SelectedIndex
        SettingsExporter.FillBoardSizes()
        Try
            Form_Glowna.CB_plyty_I.SelectedIndex = plytaI
        Catch ex As Exception
            Form_Glowna.CB_plyty_I.SelectedIndex = 0
        End Try
        ' If several boxes are checked, the last matching one wins. If none is checked, the
        ' previously stored version stays.
        If ChB_PdfVersion_13.Checked Then My.Settings.Pdf_version = "1.3"
        If ChB_PdfVersion_14.Checked Then My.Settings.Pdf_version = "1.4"
        If ChB_PdfVersion_15.Checked Then My.Settings.Pdf_version = "1.5"
        If ChB_PdfVersion_16.Checked Then My.Settings.Pdf_version = "1.6"
        My.Settings.Save()
        ' The stored string is mapped to the library-wide default, so a previously saved value is
        ' reapplied too. An unrecognized string leaves the default unchanged.
        If My.Settings.Pdf_version = "1.3" Then Document.DefaultPdfVersion = PdfVersion.v1_3
        If My.Settings.Pdf_version = "1.4" Then Document.DefaultPdfVersion = PdfVersion.v1_4
        If My.Settings.Pdf_version = "1.5" Then Document.DefaultPdfVersion = PdfVersion.v1_5
        If My.Settings.Pdf_version = "1.6" Then Document.DefaultPdfVersion = PdfVersion.v1_6

        ' Set before Close, so it is already True while any closing handlers run.
        _initialized = True
        Me.Close()


    End Sub

End Class
End Namespace
