' Restores the renumbering settings to defaults by writing a fixed settings file, reloading it
' through OdczytajBiezaceUstawienia_Renumerator, copying the reloaded per-index arrays into the
' controls and redrawing the preview. The path is built from SettingsExporter.BasePath and a
' string-table entry, and the write and the reload must use the same entry. The form's Shown and
' Closing handlers turn the shared SettingsExporter.DecorationsEnabled flag off and back on for as
' long as this form is open.
Imports System.ComponentModel
Imports System.IO
Imports DevComponents.DotNetBar
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Text

Namespace Prinera
Partial Public Class Dodatkowe_Renumerator
    Inherits Office2007Form

#Region " RENUMERATOR "

    ''' <summary>
    ''' The file on disk is the only channel between the writer and the loader. Controls are
    ''' refreshed only after the loader has filled the arrays.
    ''' </summary>
    Private Sub RestoreDefaultSettings(ByVal d As Object, ByVal e As EventArgs) Handles Button_Przywroc.Click

        Dim path As String = SettingsExport.SettingsExporter.BasePath & StringTable.StringTable.LookupString(53200)
        ' The single-argument StreamWriter constructor overwrites any existing file, so earlier
        ' user settings at this path are replaced.
        Dim writer = New StreamWriter(path)
        Try
            Cursor.Current = Cursors.WaitCursor
            writer.WriteLine(StringTable.StringTable.LookupString(53046))
            ' The version line joins Major and Minor with a looked-up separator, so version 3.2
            ' contributes 3 and 2.
            writer.WriteLine(StringTable.StringTable.LookupString(53328) & My.Application.Info.Version.Major & StringTable.StringTable.LookupString(40474) & My.Application.Info.Version.Minor)
            writer.WriteLine(StringTable.StringTable.LookupString(53362))
            writer.WriteLine(StringTable.StringTable.LookupString(53374))
            writer.WriteLine(StringTable.StringTable.LookupString(53422))
            writer.WriteLine(StringTable.StringTable.LookupString(53470))
            writer.WriteLine(StringTable.StringTable.LookupString(53422))
            writer.WriteLine(StringTable.StringTable.LookupString(53362))
            writer.WriteLine(StringTable.StringTable.LookupString(53502))
            writer.WriteLine(StringTable.StringTable.LookupString(53532))
            writer.WriteLine(StringTable.StringTable.LookupString(53502))
            writer.WriteLine(StringTable.StringTable.LookupString(53532))
            writer.WriteLine(StringTable.StringTable.LookupString(53584))

            writer.WriteLine(StringTable.StringTable.LookupString(53626))
            ' The file always ends with four empty lines after the fixed entries.
            writer.WriteLine("")
            writer.WriteLine("")
            writer.WriteLine("")
            writer.WriteLine("")
        Catch ex As Exception
            ' A write failure only shows a dialog. Execution then continues, so the reload below
            ' still runs against whatever file exists.
            SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.StringTable.LookupString(53338), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
            writer.Close()
        End Try
        writer.Close()

        Cursor.Current = Cursors.Default
        ' The flag stays cleared while the controls are refilled. It is set back before the single
        ' explicit redraw at the end.
        IsPreviewEnabled = False
        OdczytajBiezaceUstawienia_Renumerator(SettingsExport.SettingsExporter.BasePath & StringTable.StringTable.LookupString(53200))

        ' The two tests are exclusive. A colour that is not named gets a CMYK caption built from
        ' the cyan, magenta, yellow and black arrays at _pmIndex. A named colour gets its name and
        ' its SpotTints value instead.
        If _pmIsNamedColor(_pmIndex) = False Then
            ButtonX_KolorPM.Text = My.Resources.ResourceStrings.txtKolor & StringTable.StringTable.LookupString(43296) & _pmCyan(_pmIndex) & StringTable.StringTable.LookupString(43306) & _pmMagenta(_pmIndex) & StringTable.StringTable.LookupString(43318) & _pmYellow(_pmIndex) & StringTable.StringTable.LookupString(43330) & _pmBlack(_pmIndex)
        End If
        If _pmIsNamedColor(_pmIndex) = True Then
            ButtonX_KolorPM.Text = My.Resources.ResourceStrings.txtKolor & StringTable.StringTable.LookupString(41552) & _pmColorNames(_pmIndex) & StringTable.StringTable.LookupString(43368) & My.Resources.ResourceStrings.txtOdcien & StringTable.StringTable.LookupString(41552) & SpotTints(_pmIndex) & StringTable.StringTable.LookupString(44466)
        End If

        ' Same caption choice for the second colour button, using the _rt arrays at _rtIndex and
        ' AltSpotTints.
        If _rtIsNamedColor(_rtIndex) = False Then
            ButtonX_KolorRT.Text = My.Resources.ResourceStrings.txtKolor & StringTable.StringTable.LookupString(43296) & _rtCyan(_rtIndex) & StringTable.StringTable.LookupString(43306) & _rtMagenta(_rtIndex) & StringTable.StringTable.LookupString(43318) & _rtYellow(_rtIndex) & StringTable.StringTable.LookupString(43330) & _rtBlack(_rtIndex)
        End If
        If _rtIsNamedColor(_rtIndex) = True Then
            ButtonX_KolorRT.Text = My.Resources.ResourceStrings.txtKolor & StringTable.StringTable.LookupString(41552) & _rtColorNames(_rtIndex) & StringTable.StringTable.LookupString(43368) & My.Resources.ResourceStrings.txtOdcien & StringTable.StringTable.LookupString(41552) & AltSpotTints(_rtIndex) & StringTable.StringTable.LookupString(44466)
        End If

        ' Every value from here on is read at _pmIndex, so these lines assume the loader has
        ' already filled the arrays up to that index.
        SB_RysujPasek.Value = RectangleEnabled(_pmIndex)
        Nud_PMX.Value = CDec(_pmX(_pmIndex))
        Nud_PMY.Value = CDec(_pmY(_pmIndex))
        Nud_PMSzer.Value = CDec(_pmWidth(_pmIndex))
        Nud_PMWys.Value = CDec(_pmHeight(_pmIndex))

        SB_RysujRamke.Value = AltSectionEnabled(_pmIndex)
        RtXNumeric.Value = CDec(_rtX(_pmIndex))
        RtYNumeric.Value = CDec(_rtY(_pmIndex))
        Nud_RTSzer.Value = CDec(_rtWidth(_pmIndex))
        RtHeightNumeric.Value = CDec(_rtHeight(_pmIndex))

        Cb_NameFont.Text = _fonts(_pmIndex).Name
        ' The stored alignment is used directly as the combo position. A value outside the list's
        ' range makes SelectedIndex throw.
        CBox_Wyrownanie.SelectedIndex = _textAlignments(_pmIndex)

        Tb_FrazaPrzed.Text = _phrasesBefore(_pmIndex)
        Tb_FrazaPo.Text = _phrasesAfter(_pmIndex)

        IsPreviewEnabled = True

        Narysuj_podglad()

    End Sub

    ''' <summary>
    ''' Paired with HandleFormClosing, so the shared flag is false only while this form is shown.
    ''' </summary>
    Private Sub RestoreVisibility(ByVal d As Object, ByVal e As EventArgs) Handles Me.Shown
        Me.Opacity = 100.0
        SettingsExport.SettingsExporter.DecorationsEnabled = False
    End Sub

    Private Sub HandleFormClosing(ByVal d As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        SettingsExport.SettingsExporter.DecorationsEnabled = True
    End Sub

#End Region

End Class
End Namespace
