Imports System.IO

Namespace Prinera
Partial Public Class Znaczniki_Paski
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' The file is purely positional with one value per line and no keys, so the loader must read
    ''' exactly this order. Inserting, removing or reordering any line shifts every field after it.
    ''' A full file is 102 lines: 2 header, 12 options, 48 page settings, 4 sizes and 36 label
    ''' lines.
    ''' </summary>
    Private Sub SaveStripesSettingsToFile(d As Object, e As EventArgs) Handles btn_ZapiszPasek.Click

        Dim SW As StreamWriter = Nothing
        ' Nothing is written unless the user confirms the dialog. Cancelling skips straight to the
        ' refresh.
        If SaveFileDialogPaski.ShowDialog() = DialogResult.OK Then
            Try
                Cursor.Current = Cursors.WaitCursor
                ' This constructor overwrites an existing file rather than appending, and writes
                ' UTF-8 text.
                SW = New StreamWriter(SaveFileDialogPaski.FileName)

                SW.WriteLine(StringTable.StringTable.LookupString(71346))
                ' Major and minor are concatenated with no separator, so version 2.5 writes "25".
                SW.WriteLine(My.Application.Info.Version.Major & My.Application.Info.Version.Minor)

                ' Booleans are written as "True" or "False", one per line, in checkbox order 1 to
                ' 12.
                SW.WriteLine(OptionCheckBox1.Checked)
                SW.WriteLine(OptionCheckBox2.Checked)
                SW.WriteLine(OptionCheckBox3.Checked)
                SW.WriteLine(OptionCheckBox4.Checked)
                SW.WriteLine(OptionCheckBox5.Checked)
                SW.WriteLine(OptionCheckBox6.Checked)
                SW.WriteLine(OptionCheckBox7.Checked)
                SW.WriteLine(OptionCheckBox8.Checked)
                SW.WriteLine(OptionCheckBox9.Checked)
                SW.WriteLine(OptionCheckBox10.Checked)
                SW.WriteLine(OptionCheckBox11.Checked)
                SW.WriteLine(OptionCheckBox12.Checked)


                ' Four lines per marker page, for pages 1 to 12 starting at index 1, always in the
                ' order number, offset, rotation, width. That makes 48 lines.
                SW.WriteLine(SettingsExport.SettingsExporter.PageNumbers(1))
                SW.WriteLine(SettingsExport.SettingsExporter.PageOffsets(1))
                SW.WriteLine(SettingsExport.SettingsExporter.PageRotations(1))
                SW.WriteLine(SettingsExport.SettingsExporter.PageWidths(1))
                SW.WriteLine(SettingsExport.SettingsExporter.PageNumbers(2))
                SW.WriteLine(SettingsExport.SettingsExporter.PageOffsets(2))
                SW.WriteLine(SettingsExport.SettingsExporter.PageRotations(2))
                SW.WriteLine(SettingsExport.SettingsExporter.PageWidths(2))
                SW.WriteLine(SettingsExport.SettingsExporter.PageNumbers(3))
                SW.WriteLine(SettingsExport.SettingsExporter.PageOffsets(3))
                SW.WriteLine(SettingsExport.SettingsExporter.PageRotations(3))
                SW.WriteLine(SettingsExport.SettingsExporter.PageWidths(3))
                SW.WriteLine(SettingsExport.SettingsExporter.PageNumbers(4))
                SW.WriteLine(SettingsExport.SettingsExporter.PageOffsets(4))
                SW.WriteLine(SettingsExport.SettingsExporter.PageRotations(4))
                SW.WriteLine(SettingsExport.SettingsExporter.PageWidths(4))
                SW.WriteLine(SettingsExport.SettingsExporter.PageNumbers(5))
                SW.WriteLine(SettingsExport.SettingsExporter.PageOffsets(5))
                SW.WriteLine(SettingsExport.SettingsExporter.PageRotations(5))
                SW.WriteLine(SettingsExport.SettingsExporter.PageWidths(5))
                SW.WriteLine(SettingsExport.SettingsExporter.PageNumbers(6))
                SW.WriteLine(SettingsExport.SettingsExporter.PageOffsets(6))
                SW.WriteLine(SettingsExport.SettingsExporter.PageRotations(6))
                SW.WriteLine(SettingsExport.SettingsExporter.PageWidths(6))
                SW.WriteLine(SettingsExport.SettingsExporter.PageNumbers(7))
                SW.WriteLine(SettingsExport.SettingsExporter.PageOffsets(7))
                SW.WriteLine(SettingsExport.SettingsExporter.PageRotations(7))
                SW.WriteLine(SettingsExport.SettingsExporter.PageWidths(7))
                SW.WriteLine(SettingsExport.SettingsExporter.PageNumbers(8))
                SW.WriteLine(SettingsExport.SettingsExporter.PageOffsets(8))
                SW.WriteLine(SettingsExport.SettingsExporter.PageRotations(8))
                SW.WriteLine(SettingsExport.SettingsExporter.PageWidths(8))
                SW.WriteLine(SettingsExport.SettingsExporter.PageNumbers(9))
                SW.WriteLine(SettingsExport.SettingsExporter.PageOffsets(9))
                SW.WriteLine(SettingsExport.SettingsExporter.PageRotations(9))
                SW.WriteLine(SettingsExport.SettingsExporter.PageWidths(9))
                SW.WriteLine(SettingsExport.SettingsExporter.PageNumbers(10))
                SW.WriteLine(SettingsExport.SettingsExporter.PageOffsets(10))
                SW.WriteLine(SettingsExport.SettingsExporter.PageRotations(10))
                SW.WriteLine(SettingsExport.SettingsExporter.PageWidths(10))
                SW.WriteLine(SettingsExport.SettingsExporter.PageNumbers(11))
                SW.WriteLine(SettingsExport.SettingsExporter.PageOffsets(11))
                SW.WriteLine(SettingsExport.SettingsExporter.PageRotations(11))
                SW.WriteLine(SettingsExport.SettingsExporter.PageWidths(11))
                SW.WriteLine(SettingsExport.SettingsExporter.PageNumbers(12))
                SW.WriteLine(SettingsExport.SettingsExporter.PageOffsets(12))
                SW.WriteLine(SettingsExport.SettingsExporter.PageRotations(12))
                SW.WriteLine(SettingsExport.SettingsExporter.PageWidths(12))

                ' Cell width takes two consecutive lines, so deleting either one shifts the
                ' height, the zone count and all label data by one line.
                SW.WriteLine(nud_Paski_SzerokoscKostki.Value)
                SW.WriteLine(nud_Paski_SzerokoscKostki.Value)
                SW.WriteLine(nud_Paski_WysokoscKostki.Value)
                ' Decimal values are formatted with the current culture, so the decimal separator
                ' depends on the machine's regional settings.
                SW.WriteLine(nud_IloscStref.Value)

                ' Three lines per page, for pages 1 to 12, in the order enabled, label, flags.
                ' That makes 36 lines.
                SW.WriteLine(SettingsExport.SettingsExporter.PageEnabled(1))
                ' Each label goes through Replace with two looked-up strings before writing. A
                ' null label throws here, and the handler below then reports the whole save as
                ' failed.
                SW.WriteLine(SettingsExport.SettingsExporter.PageLabels(1).Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)))
                SW.WriteLine(SettingsExport.SettingsExporter.PageFlags(1))
                SW.WriteLine(SettingsExport.SettingsExporter.PageEnabled(2))
                SW.WriteLine(SettingsExport.SettingsExporter.PageLabels(2).Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)))
                SW.WriteLine(SettingsExport.SettingsExporter.PageFlags(2))
                SW.WriteLine(SettingsExport.SettingsExporter.PageEnabled(3))
                SW.WriteLine(SettingsExport.SettingsExporter.PageLabels(3).Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)))
                SW.WriteLine(SettingsExport.SettingsExporter.PageFlags(3))
                SW.WriteLine(SettingsExport.SettingsExporter.PageEnabled(4))
                SW.WriteLine(SettingsExport.SettingsExporter.PageLabels(4).Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)))
                SW.WriteLine(SettingsExport.SettingsExporter.PageFlags(4))
                SW.WriteLine(SettingsExport.SettingsExporter.PageEnabled(5))
                SW.WriteLine(SettingsExport.SettingsExporter.PageLabels(5).Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)))
                SW.WriteLine(SettingsExport.SettingsExporter.PageFlags(5))
                SW.WriteLine(SettingsExport.SettingsExporter.PageEnabled(6))
                SW.WriteLine(SettingsExport.SettingsExporter.PageLabels(6).Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)))
                SW.WriteLine(SettingsExport.SettingsExporter.PageFlags(6))
                SW.WriteLine(SettingsExport.SettingsExporter.PageEnabled(7))
                SW.WriteLine(SettingsExport.SettingsExporter.PageLabels(7).Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)))
                SW.WriteLine(SettingsExport.SettingsExporter.PageFlags(7))
                SW.WriteLine(SettingsExport.SettingsExporter.PageEnabled(8))
                SW.WriteLine(SettingsExport.SettingsExporter.PageLabels(8).Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)))
                SW.WriteLine(SettingsExport.SettingsExporter.PageFlags(8))
                SW.WriteLine(SettingsExport.SettingsExporter.PageEnabled(9))
                SW.WriteLine(SettingsExport.SettingsExporter.PageLabels(9).Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)))
                SW.WriteLine(SettingsExport.SettingsExporter.PageFlags(9))
                SW.WriteLine(SettingsExport.SettingsExporter.PageEnabled(10))
                SW.WriteLine(SettingsExport.SettingsExporter.PageLabels(10).Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)))
                SW.WriteLine(SettingsExport.SettingsExporter.PageFlags(10))
                SW.WriteLine(SettingsExport.SettingsExporter.PageEnabled(11))
                SW.WriteLine(SettingsExport.SettingsExporter.PageLabels(11).Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)))
                SW.WriteLine(SettingsExport.SettingsExporter.PageFlags(11))
                SW.WriteLine(SettingsExport.SettingsExporter.PageEnabled(12))
                SW.WriteLine(SettingsExport.SettingsExporter.PageLabels(12).Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)))
                SW.WriteLine(SettingsExport.SettingsExporter.PageFlags(12))


                ' Close flushes the writer's buffer. Until this point the file may hold only part
                ' of the data.
                SW.Close()
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' Any exception from opening or writing ends up here. The user sees a warning
                ' naming the chosen file, and nothing is rethrown.
                If SW IsNot Nothing Then
                    Try
                        SW.Close()
                    Catch
                    End Try
                End If
                SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(40474) & SaveFileDialogPaski.FileName, My.Resources.ResourceStrings.txtOstrzezenie, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
        End If
        ' This runs after a save, a cancel or a failure alike.
        Me.Refresh()
    End Sub

End Class
End Namespace
