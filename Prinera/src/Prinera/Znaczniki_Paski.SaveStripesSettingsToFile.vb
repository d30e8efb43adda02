' Saves the stripe settings from this form to a text file the user picks, one value per line, with
' no field names. The file holds 102 lines in a fixed order: a header, the version, 12 checkbox
' states, 48 patch percentages, 4 size values, and 36 spot-colour lines. Most values are read from
' shared members of SettingsExport.SettingsExporter, indexed 1 to 12, and the rest come from this
' form's controls. Position is the only key, so a reader of this file depends on the same line
' order and count.
Imports System.IO

Namespace Prinera
Partial Public Class Znaczniki_Paski
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Runs only from the save button; cancelling the dialog skips all writing, but the form is
    ''' still refreshed at the end.
    ''' </summary>
    Private Sub SaveStripesSettingsToFile(d As Object, e As EventArgs) Handles btn_ZapiszPasek.Click

        ' Starts as Nothing so the Catch can tell whether the file was ever opened before trying
        ' to close it.
        Dim SW As StreamWriter = Nothing
        If SaveFileDialogPaski.ShowDialog() = DialogResult.OK Then
            Try
                Cursor.Current = Cursors.WaitCursor
                ' This StreamWriter constructor creates the file or overwrites an existing one,
                ' writing UTF-8 text; any later write failure lands in the Catch with the file
                ' left partly written.
                SW = New StreamWriter(SaveFileDialogPaski.FileName)

                SW.WriteLine(StringTable.StringTable.LookupString(71346))
                SW.WriteLine(My.Application.Info.Version.Major & My.Application.Info.Version.Minor)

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


                ' Four lines per patch, for patches 1 to 12 starting at index 1, always in the
                ' order C, M, Y, K. That makes 48 lines.
                SW.WriteLine(SettingsExport.SettingsExporter.PatchCyanPercent(1))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchMagentaPercent(1))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchYellowPercent(1))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchBlackPercent(1))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchCyanPercent(2))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchMagentaPercent(2))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchYellowPercent(2))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchBlackPercent(2))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchCyanPercent(3))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchMagentaPercent(3))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchYellowPercent(3))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchBlackPercent(3))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchCyanPercent(4))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchMagentaPercent(4))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchYellowPercent(4))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchBlackPercent(4))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchCyanPercent(5))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchMagentaPercent(5))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchYellowPercent(5))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchBlackPercent(5))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchCyanPercent(6))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchMagentaPercent(6))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchYellowPercent(6))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchBlackPercent(6))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchCyanPercent(7))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchMagentaPercent(7))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchYellowPercent(7))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchBlackPercent(7))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchCyanPercent(8))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchMagentaPercent(8))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchYellowPercent(8))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchBlackPercent(8))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchCyanPercent(9))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchMagentaPercent(9))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchYellowPercent(9))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchBlackPercent(9))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchCyanPercent(10))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchMagentaPercent(10))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchYellowPercent(10))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchBlackPercent(10))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchCyanPercent(11))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchMagentaPercent(11))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchYellowPercent(11))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchBlackPercent(11))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchCyanPercent(12))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchMagentaPercent(12))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchYellowPercent(12))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchBlackPercent(12))

                SW.WriteLine(nud_Paski_SzerokoscKostki.Value)
                SW.WriteLine(nud_Paski_SzerokoscKostki.Value)
                SW.WriteLine(nud_Paski_WysokoscKostki.Value)
                SW.WriteLine(nud_IloscStref.Value)

                SW.WriteLine(SettingsExport.SettingsExporter.PatchIsSpot(1))
                ' Before writing, each occurrence of one looked-up string in the spot name is
                ' replaced with another; the same first string is also placed between the message
                ' and the file name in the error text below. A name of Nothing would throw here
                ' and go to the Catch.
                SW.WriteLine(SettingsExport.SettingsExporter.PatchSpotName(1).Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchSpotTint(1))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchIsSpot(2))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchSpotName(2).Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchSpotTint(2))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchIsSpot(3))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchSpotName(3).Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchSpotTint(3))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchIsSpot(4))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchSpotName(4).Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchSpotTint(4))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchIsSpot(5))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchSpotName(5).Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchSpotTint(5))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchIsSpot(6))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchSpotName(6).Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchSpotTint(6))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchIsSpot(7))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchSpotName(7).Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchSpotTint(7))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchIsSpot(8))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchSpotName(8).Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchSpotTint(8))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchIsSpot(9))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchSpotName(9).Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchSpotTint(9))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchIsSpot(10))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchSpotName(10).Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchSpotTint(10))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchIsSpot(11))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchSpotName(11).Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchSpotTint(11))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchIsSpot(12))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchSpotName(12).Replace(StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(45912)))
                SW.WriteLine(SettingsExport.SettingsExporter.PatchSpotTint(12))


                ' Closing flushes the buffered text to disk; the file is complete only after this
                ' call returns, and the wait cursor is restored only on this success path.
                SW.Close()
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                ' Any close error here is swallowed, so the warning below is still shown even when
                ' the stream itself is broken.
                If SW IsNot Nothing Then
                    Try
                        SW.Close()
                    Catch
                    End Try
                End If
                ' The warning text joins the resource message, a looked-up separator and the
                ' chosen file name; the remaining arguments are passed through unchanged.
                SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(40474) & SaveFileDialogPaski.FileName, My.Resources.ResourceStrings.txtOstrzezenie, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            End Try
        End If
        ' Runs after a save, a cancel or a failure alike, repainting the form.
        Me.Refresh()
    End Sub

End Class
End Namespace
