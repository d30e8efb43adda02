' Copies the correction dialog's net size and crop values into rows of the main form's grid, for
' either the odd or the even pages of the file being corrected. Both page passes use the same row
' filter: column 6 must equal plik_korekta, and columns 7 and 8 must match szer_korekta and
' wys_korekta to one decimal. Rows that pass the parity test but fail the size test are left
' unchanged, and their column 0 value is appended to pominiete. The button handlers read the
' grid's current row, so a row must be selected before they run.
Imports System.Linq
Imports DevComponents.DotNetBar.Controls
Imports DynamicPDF.Viewer
Imports DevComponents.DotNetBar
Imports System.Windows.Forms
Imports O2S.Components.PDFRender4NET
Namespace Prinera
Partial Public Class Form_Koryguj
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Writes the dialog's net size, scaled size, crop margins and a layout tag into each matching
    ''' odd-page row, but only when the odd-pages radio button is checked.
    ''' </summary>
    Private Sub ZastosujWszystkoParzyste()
        Dim i As Integer = 0
        If rb_StronyNieparzyste.Checked = True Then
            For i = 0 To Form_Glowna.tabela.RowCount - 1
                If Form_Glowna.tabela.Item(6, i).Value = plik_korekta Then
                    ' Column 1 holds the page number in the file, which the dialog also uses to
                    ' offer the odd or even option.
                    If Val(Form_Glowna.tabela.Item(1, i).Value) Mod 2 = 1 Then 'sprawdz czy nieparzyste
                        ' Both sides are rounded to one decimal. So 210.04 and 210.049 both become
                        ' 210.0 and match, while 210.06 becomes 210.1 and the row is skipped. And
                        ' does not short-circuit, so both comparisons are always evaluated.
                        If Math.Round(szer_korekta, 1) = Math.Round(Form_Glowna.tabela.Item(7, i).Value, 1) And Math.Round(wys_korekta, 1) = Math.Round(Form_Glowna.tabela.Item(8, i).Value, 1) Then
                            Form_Glowna.tabela.Item(3, i).Value = NUD_HNetto.Value
                            Form_Glowna.tabela.Item(4, i).Value = NUD_VNetto.Value
                            ' Columns 10 and 11 get the net size multiplied by the exporter's unit
                            ' scale, while columns 3 and 4 keep the dialog's raw value. An entry
                            ' of 100 becomes 100 × UnitScale here.
                            Form_Glowna.tabela.Item(10, i).Value = NUD_HNetto.Value * SettingsExport.SettingsExporter.UnitScale 'dane do tabeli poprawka
                            Form_Glowna.tabela.Item(11, i).Value = NUD_VNetto.Value * SettingsExport.SettingsExporter.UnitScale
                            Form_Glowna.tabela.Item(12, i).Value = NUD_Crop_Hnl.Value
                            Form_Glowna.tabela.Item(13, i).Value = NUD_Crop_Hnp.Value
                            Form_Glowna.tabela.Item(14, i).Value = NUD_Crop_Vng.Value
                            Form_Glowna.tabela.Item(15, i).Value = NUD_Crop_Vnd.Value
                            ' This compares the values just written, so column 16 follows the new
                            ' size. A 148 × 210 size gets "oo4p" and a 210 × 148 size gets "dg".
                            ' Equal sides take the first branch.
                            If Form_Glowna.tabela.Item(3, i).Value <= Form_Glowna.tabela.Item(4, i).Value Then
                                Form_Glowna.tabela.Item(16, i).Value = "oo4p"
                            Else
                                Form_Glowna.tabela.Item(16, i).Value = "dg"
                            End If
                        Else
                            ' Each skipped row adds its column 0 value followed by ", " to
                            ' pominiete, the same string the even-page pass appends to.
                            pominiete += CStr(Form_Glowna.tabela.Item(0, i).Value) & ", "
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Runs the same steps as the odd-page pass, for rows with an even page number, and only when
    ''' the even-pages radio button is checked.
    ''' </summary>
    Private Sub ApplyEvenPageCorrections()
        Dim i As Integer = 0
        If rb_StronyParzyste.Checked = True Then
            For i = 0 To Form_Glowna.tabela.RowCount - 1
                If Form_Glowna.tabela.Item(6, i).Value = plik_korekta Then
                    ' Pages 2, 4, 6 by the page number in column 1.
                    If Val(Form_Glowna.tabela.Item(1, i).Value) Mod 2 = 0 Then 'sprawdz czy parzyste
                        If Math.Round(szer_korekta, 1) = Math.Round(Form_Glowna.tabela.Item(7, i).Value, 1) And Math.Round(wys_korekta, 1) = Math.Round(Form_Glowna.tabela.Item(8, i).Value, 1) Then
                            Form_Glowna.tabela.Item(3, i).Value = NUD_HNetto.Value
                            Form_Glowna.tabela.Item(4, i).Value = NUD_VNetto.Value
                            Form_Glowna.tabela.Item(10, i).Value = NUD_HNetto.Value * SettingsExport.SettingsExporter.UnitScale 'dane do tabeli poprawka
                            Form_Glowna.tabela.Item(11, i).Value = NUD_VNetto.Value * SettingsExport.SettingsExporter.UnitScale
                            Form_Glowna.tabela.Item(12, i).Value = NUD_Crop_Hnl.Value
                            Form_Glowna.tabela.Item(13, i).Value = NUD_Crop_Hnp.Value
                            Form_Glowna.tabela.Item(14, i).Value = NUD_Crop_Vng.Value
                            Form_Glowna.tabela.Item(15, i).Value = NUD_Crop_Vnd.Value
                            If Form_Glowna.tabela.Item(3, i).Value <= Form_Glowna.tabela.Item(4, i).Value Then
                                Form_Glowna.tabela.Item(16, i).Value = "oo4p"
                            Else
                                Form_Glowna.tabela.Item(16, i).Value = "dg"
                            End If
                        Else
                            pominiete += CStr(Form_Glowna.tabela.Item(0, i).Value) & ", "
                        End If
                    End If
                End If
            Next

        End If
    End Sub


    Private Sub RefreshSizeDisplay(sender As Object, e As EventArgs) Handles ButtonX_NoweRozmiaryUzytka.Click
        ' The flag is False only while the main form's two horizontal net-size controls are set.
        ' It is True again before the vertical ones, so any code that reads it sees a different
        ' state for the two pairs of assignments.
        PDFprev_Wczytany = False
        Form_Glowna.NUD_HNetto_i.Value = NUD_HNetto.Value
        Form_Glowna.NUD_HNetto_m.Value = NUD_HNetto.Value
        PDFprev_Wczytany = True
        Form_Glowna.NUD_VNetto_i.Value = NUD_VNetto.Value
        Form_Glowna.NUD_VNetto_m.Value = NUD_VNetto.Value
        ButtonX_Koryguj.ShowSubItems = True
        ' Both labels use values rounded to one decimal: the current row's columns 3 and 4, and
        ' the main form's controls just set. With no current row, CurrentRow is Nothing and
        ' reading its Index throws.
        GP_RozmiarNettoStrony.Text = My.Resources.ResourceStrings.txtOdczytany_rozmiar_netto & ": " & Math.Round(Form_Glowna.tabela.Item(3, Form_Glowna.tabela.CurrentRow.Index).Value, 1) & "mm x" & Math.Round(Form_Glowna.tabela.Item(4, Form_Glowna.tabela.CurrentRow.Index).Value, 1)
        LabelX4.Text = My.Resources.ResourceStrings.txtUstalony_rozmiar_uzytka & ": " & Math.Round(Form_Glowna.NUD_HNetto_i.Value, 1) & "mm x" & Math.Round(Form_Glowna.NUD_VNetto_i.Value, 1)
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Starts a net crop of the selected row, passing the file name from column 6 and the page
    ''' number from column 1.
    ''' </summary>
    Private Sub CropSelectedPageFirst(sender As Object, e As EventArgs) Handles ToolStrip_KadrujNetto.Click
        'Kadruj"n", NazwaPDF, NRsztukuzytki
        Kadruj("Netto", Form_Glowna.tabela.Item(6, Form_Glowna.tabela.CurrentRow.Index).Value, Form_Glowna.tabela.Item(1, Form_Glowna.tabela.CurrentRow.Index).Value)

    End Sub
    ''' <summary>
    ''' Works like the net crop handler but passes "Brutto", so only the crop mode differs.
    ''' </summary>
    Private Sub CropSelectedPageSecond(sender As Object, e As EventArgs) Handles ToolStrip_KadrujBrutto.Click
        'Kadruj"n", NazwaPDF, NRsztukuzytki
        Kadruj("Brutto", Form_Glowna.tabela.Item(6, Form_Glowna.tabela.CurrentRow.Index).Value, Form_Glowna.tabela.Item(1, Form_Glowna.tabela.CurrentRow.Index).Value)

    End Sub


End Class
End Namespace
