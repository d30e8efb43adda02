' Event handlers for the main form. Two handlers copy one row of the layout tables (`GridA`,
' `GridB`, `ColorGrid`) into the current row of the two grids. They record which row was chosen in
' `GridB(0, 0)` and then refresh the layout buttons. Three buttons open modal dialogs or folders.
' The marker buttons all follow one scheme, keyed on the mouse button released. A left click opens
' that marker's dialog and syncs the button's checked state from the dialog's switch. A right
' click flips the switch, saves that marker's settings for the set in `My.Settings.Zestaw`, and
' syncs the button. All marker handlers except the crop handler also recalculate the print area.
Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "DECLARE"

#End Region


#Region "EVENTY"


    ''' <summary>
    ''' Applies table row 2 to the row that holds the current cell of `DataGridView_Skladka_M`. It
    ''' has the shape of an event handler, but it uses neither of its arguments.
    ''' </summary>
    Private Sub FillRowTwoFromTables(ByVal d As Object, ByVal e As EventArgs)
        ' The same row index is used for both `DataGridView_Obroty_M` and
        ' `DataGridView_Skladka_M`, so their rows must line up. With no current cell,
        ' `CurrentCellAddress.Y` is -1 and the `Item` calls below throw
        ' `ArgumentOutOfRangeException`.
        Dim wiersz As Integer = DataGridView_Skladka_M.CurrentCellAddress.Y


        ' Array columns 1 to 8 map onto column-list indexes 0 to 7. For example, `GridA(2, 1)`
        ' goes into `KolumnyObroty(0)` and `GridA(2, 8)` into `KolumnyObroty(7)`. Index 0 of the
        ' arrays is not copied.
        DataGridView_Obroty_M.Item(KlasaDatagrid.KolumnyObroty(0), wiersz).Value = Imposition.LayoutCalculator.GridA(2, 1)
        DataGridView_Obroty_M.Item(KlasaDatagrid.KolumnyObroty(1), wiersz).Value = Imposition.LayoutCalculator.GridA(2, 2)
        DataGridView_Obroty_M.Item(KlasaDatagrid.KolumnyObroty(2), wiersz).Value = Imposition.LayoutCalculator.GridA(2, 3)
        DataGridView_Obroty_M.Item(KlasaDatagrid.KolumnyObroty(3), wiersz).Value = Imposition.LayoutCalculator.GridA(2, 4)
        DataGridView_Obroty_M.Item(KlasaDatagrid.KolumnyObroty(4), wiersz).Value = Imposition.LayoutCalculator.GridA(2, 5)
        DataGridView_Obroty_M.Item(KlasaDatagrid.KolumnyObroty(5), wiersz).Value = Imposition.LayoutCalculator.GridA(2, 6)
        DataGridView_Obroty_M.Item(KlasaDatagrid.KolumnyObroty(6), wiersz).Value = Imposition.LayoutCalculator.GridA(2, 7)
        DataGridView_Obroty_M.Item(KlasaDatagrid.KolumnyObroty(7), wiersz).Value = Imposition.LayoutCalculator.GridA(2, 8)


        ' The same row of `GridB` fills the eight `KolumnySkladka` columns of the other grid,
        ' shifted by one in the same way.
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(0), wiersz).Value = Imposition.LayoutCalculator.GridB(2, 1)
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(1), wiersz).Value = Imposition.LayoutCalculator.GridB(2, 2)
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(2), wiersz).Value = Imposition.LayoutCalculator.GridB(2, 3)
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(3), wiersz).Value = Imposition.LayoutCalculator.GridB(2, 4)
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(4), wiersz).Value = Imposition.LayoutCalculator.GridB(2, 5)
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(5), wiersz).Value = Imposition.LayoutCalculator.GridB(2, 6)
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(6), wiersz).Value = Imposition.LayoutCalculator.GridB(2, 7)
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(7), wiersz).Value = Imposition.LayoutCalculator.GridB(2, 8)

        ' Each cell's back color comes from the matching entry of `ColorGrid`, so values and
        ' colors for a row always come from the same table row.
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(0), wiersz).Style.BackColor = Imposition.LayoutCalculator.ColorGrid(2, 1)
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(1), wiersz).Style.BackColor = Imposition.LayoutCalculator.ColorGrid(2, 2)
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(2), wiersz).Style.BackColor = Imposition.LayoutCalculator.ColorGrid(2, 3)
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(3), wiersz).Style.BackColor = Imposition.LayoutCalculator.ColorGrid(2, 4)
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(4), wiersz).Style.BackColor = Imposition.LayoutCalculator.ColorGrid(2, 5)
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(5), wiersz).Style.BackColor = Imposition.LayoutCalculator.ColorGrid(2, 6)
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(6), wiersz).Style.BackColor = Imposition.LayoutCalculator.ColorGrid(2, 7)
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(7), wiersz).Style.BackColor = Imposition.LayoutCalculator.ColorGrid(2, 8)

        ' Slot (0, 0) of `GridB` holds no cell value and instead records which table row was
        ' applied last: 2 here, 3 in the sibling handler.
        Imposition.LayoutCalculator.GridB(0, 0) = 2
        ' The warnings column gets a fixed prefix plus a resource string, which differs per row
        ' (`skrotMB` here, `skrotMC` for row 3).
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnyWarnings, wiersz).Value = "Skrót: " & My.Resources.ResourceStrings.skrotMB
        ' `GridB(0, 0)` is assigned before this call, so anything the refresh reads from `GridB`
        ' already sees the newly chosen row.
        Imposition.LayoutCalculator.RefreshLayoutButtons(True)
    End Sub
    ''' <summary>
    ''' Same steps as `FillRowTwoFromTables`, but with table row 3, `GridB(0, 0)` set to 3 and the
    ''' `skrotMC` resource string.
    ''' </summary>
    Private Sub FillRowThreeFromTables(ByVal d As Object, ByVal e As EventArgs)
        Dim wiersz As Integer = DataGridView_Skladka_M.CurrentCellAddress.Y


        DataGridView_Obroty_M.Item(KlasaDatagrid.KolumnyObroty(0), wiersz).Value = Imposition.LayoutCalculator.GridA(3, 1)
        DataGridView_Obroty_M.Item(KlasaDatagrid.KolumnyObroty(1), wiersz).Value = Imposition.LayoutCalculator.GridA(3, 2)
        DataGridView_Obroty_M.Item(KlasaDatagrid.KolumnyObroty(2), wiersz).Value = Imposition.LayoutCalculator.GridA(3, 3)
        DataGridView_Obroty_M.Item(KlasaDatagrid.KolumnyObroty(3), wiersz).Value = Imposition.LayoutCalculator.GridA(3, 4)
        DataGridView_Obroty_M.Item(KlasaDatagrid.KolumnyObroty(4), wiersz).Value = Imposition.LayoutCalculator.GridA(3, 5)
        DataGridView_Obroty_M.Item(KlasaDatagrid.KolumnyObroty(5), wiersz).Value = Imposition.LayoutCalculator.GridA(3, 6)
        DataGridView_Obroty_M.Item(KlasaDatagrid.KolumnyObroty(6), wiersz).Value = Imposition.LayoutCalculator.GridA(3, 7)
        DataGridView_Obroty_M.Item(KlasaDatagrid.KolumnyObroty(7), wiersz).Value = Imposition.LayoutCalculator.GridA(3, 8)

        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(0), wiersz).Value = Imposition.LayoutCalculator.GridB(3, 1)
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(1), wiersz).Value = Imposition.LayoutCalculator.GridB(3, 2)
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(2), wiersz).Value = Imposition.LayoutCalculator.GridB(3, 3)
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(3), wiersz).Value = Imposition.LayoutCalculator.GridB(3, 4)
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(4), wiersz).Value = Imposition.LayoutCalculator.GridB(3, 5)
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(5), wiersz).Value = Imposition.LayoutCalculator.GridB(3, 6)
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(6), wiersz).Value = Imposition.LayoutCalculator.GridB(3, 7)
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(7), wiersz).Value = Imposition.LayoutCalculator.GridB(3, 8)

        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(0), wiersz).Style.BackColor = Imposition.LayoutCalculator.ColorGrid(3, 1)
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(1), wiersz).Style.BackColor = Imposition.LayoutCalculator.ColorGrid(3, 2)
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(2), wiersz).Style.BackColor = Imposition.LayoutCalculator.ColorGrid(3, 3)
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(3), wiersz).Style.BackColor = Imposition.LayoutCalculator.ColorGrid(3, 4)
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(4), wiersz).Style.BackColor = Imposition.LayoutCalculator.ColorGrid(3, 5)
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(5), wiersz).Style.BackColor = Imposition.LayoutCalculator.ColorGrid(3, 6)
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(6), wiersz).Style.BackColor = Imposition.LayoutCalculator.ColorGrid(3, 7)
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnySkladka(7), wiersz).Style.BackColor = Imposition.LayoutCalculator.ColorGrid(3, 8)

        ' Marks row 3 as applied before the layout buttons are refreshed below.
        Imposition.LayoutCalculator.GridB(0, 0) = 3
        DataGridView_Skladka_M.Item(KlasaDatagrid.KolumnyWarnings, wiersz).Value = "Skrót: " & My.Resources.ResourceStrings.skrotMC
        Imposition.LayoutCalculator.RefreshLayoutButtons(True)
    End Sub

    ''' <summary>
    ''' `ShowDialog` is modal, so the main form is blocked until the options form closes.
    ''' </summary>
    Private Sub ShowOptionsDialog(sender As Object, e As EventArgs) Handles Button_Ustawienia.Click
        Form_Opcje.ShowDialog()
    End Sub

    Private Sub ShowAboutDialog(sender As Object, e As EventArgs) Handles Button_OProgramie.Click
        Form_OProgramie.ShowDialog()
    End Sub

    ''' <summary>
    ''' `Process.Start` on a folder path opens it in the shell. In portable mode two folders open:
    ''' the startup folder first, then `BasePath`.
    ''' </summary>
    Private Sub OpenStartupFolderAndHelp(sender As Object, e As EventArgs) Handles Button_OtworzMyPrinera.Click

        If KeyHandling.SheetData.portable Then
            Process.Start(Application.StartupPath)
        End If

        ' Runs whether or not the portable flag is set.
        Process.Start(SettingsExport.SettingsExporter.BasePath)

    End Sub

    Private Sub ShowWorkTypeMarkingDialog(sender As Object, e As EventArgs) Handles ButtonItem2.Click
        Form_OznaczenieRodzajuPracy.ShowDialog()
    End Sub

    ''' <summary>
    ''' Crop marks use the marker-button scheme but skip the print-area recalculation that the other
    ''' marker handlers do.
    ''' </summary>
    Private Sub HandleCropMarkersMouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ButtonX_ZnacznikiCrop.MouseUp

        ' The two checks are independent. Since `e.Button` names the one button released, at most
        ' one branch runs, and a middle click does nothing.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Znaczniki_Crop.ShowDialog()
            ' `ShowDialog` returns only when the dialog closes, so the checked state reads the
            ' switch as the user left it.
            ButtonX_ZnacznikiCrop.Checked = Znaczniki_Crop.sb_CROP.Value

            ' Focus is returned to the table so keyboard input goes there after the click.
            tabela.Focus()
        End If

        ' A right click toggles the marker directly without opening the dialog.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The switch is flipped before saving, so the settings written for
            ' `My.Settings.Zestaw` contain the new state.
            Znaczniki_Crop.sb_CROP.Value = Not Znaczniki_Crop.sb_CROP.Value

            SettingsExport.SettingsExporter.SaveCropSettings(My.Settings.Zestaw, False)
            ' The button is synced after the save, from the switch itself rather than by toggling
            ' `Checked`, so the two cannot drift apart.
            ButtonX_ZnacznikiCrop.Checked = Znaczniki_Crop.sb_CROP.Value

            tabela.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Gross marks use the scheme, and both branches recalculate the print area after the switch
    ''' may have changed.
    ''' </summary>
    Private Sub ButtonX_ZnacznikiBrutto_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ButtonX_ZnacznikiBrutto.MouseUp

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Znaczniki_Brutto.ShowDialog()
            ButtonX_ZnacznikiBrutto.Checked = Znaczniki_Brutto.sb_BRUTTO.Value

            ' This is called after the dialog closes and the button is synced, so the
            ' recalculation sees the final switch value.
            SettingsExport.SettingsExporter.RecalculatePrintArea()

            tabela.Focus()
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The new state is persisted with `SaveBruttoSettingsFile` before the button and the
            ' print area are updated.
            Znaczniki_Brutto.sb_BRUTTO.Value = Not Znaczniki_Brutto.sb_BRUTTO.Value

            SettingsExport.SettingsExporter.SaveBruttoSettingsFile(My.Settings.Zestaw, False)
            ButtonX_ZnacznikiBrutto.Checked = Znaczniki_Brutto.sb_BRUTTO.Value

            SettingsExport.SettingsExporter.RecalculatePrintArea()

            tabela.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Register marks. A right click saves through `SavePaserSettings`, then the print area is
    ''' recalculated with the new state.
    ''' </summary>
    Private Sub HandlePaserMarkersMouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ButtonX_ZnacznikiPasery.MouseUp

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Znaczniki_Pasery.ShowDialog()
            ButtonX_ZnacznikiPasery.Checked = Znaczniki_Pasery.sb_PASERY.Value

            SettingsExport.SettingsExporter.RecalculatePrintArea()

            tabela.Focus()
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The switch is flipped first so the save below writes the new value.
            Znaczniki_Pasery.sb_PASERY.Value = Not Znaczniki_Pasery.sb_PASERY.Value

            SettingsExport.SettingsExporter.SavePaserSettings(My.Settings.Zestaw, False)
            ButtonX_ZnacznikiPasery.Checked = Znaczniki_Pasery.sb_PASERY.Value

            SettingsExport.SettingsExporter.RecalculatePrintArea()

            tabela.Focus()
        End If

    End Sub

    ''' <summary>
    ''' The second register-mark button is backed by `Znaczniki_BrutPas` and its `sb_PASERY2`
    ''' switch. A right click saves through `SaveMarkSettings`.
    ''' </summary>
    Private Sub HandleBrutPaserMarkersMouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ButtonX_ZnacznikiPasery2.MouseUp

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Znaczniki_BrutPas.ShowDialog()
            ButtonX_ZnacznikiPasery2.Checked = Znaczniki_BrutPas.sb_PASERY2.Value

            SettingsExport.SettingsExporter.RecalculatePrintArea()

            tabela.Focus()
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Znaczniki_BrutPas.sb_PASERY2.Value = Not Znaczniki_BrutPas.sb_PASERY2.Value

            SettingsExport.SettingsExporter.SaveMarkSettings(My.Settings.Zestaw, False)
            ButtonX_ZnacznikiPasery2.Checked = Znaczniki_BrutPas.sb_PASERY2.Value

            SettingsExport.SettingsExporter.RecalculatePrintArea()

            tabela.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Description marks use the scheme. A right click saves through `SaveSettings3` before the
    ''' print area is recalculated.
    ''' </summary>
    Private Sub HandleDescriptionMarkersMouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ButtonX_ZnacznikiOpis.MouseUp

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Znaczniki_Opis.ShowDialog()
            ButtonX_ZnacznikiOpis.Checked = Znaczniki_Opis.sb_OPIS.Value

            SettingsExport.SettingsExporter.RecalculatePrintArea()

            tabela.Focus()
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Toggling here bypasses the dialog, so only the on/off state changes and the other
            ' description settings stay as saved.
            Znaczniki_Opis.sb_OPIS.Value = Not Znaczniki_Opis.sb_OPIS.Value

            SettingsExport.SettingsExporter.SaveSettings3(My.Settings.Zestaw, False)
            ButtonX_ZnacznikiOpis.Checked = Znaczniki_Opis.sb_OPIS.Value

            SettingsExport.SettingsExporter.RecalculatePrintArea()

            tabela.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Same left/right scheme for the stripe marks. A right click saves through
    ''' SaveStripeSettings.
    ''' </summary>
    Private Sub HandleStripeMarkersMouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ButtonX_ZnacznikiPaski.MouseUp

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Znaczniki_Paski.ShowDialog()
            ButtonX_ZnacznikiPaski.Checked = Znaczniki_Paski.sb_PASKI.Value

            SettingsExport.SettingsExporter.RecalculatePrintArea()

            tabela.Focus()
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Znaczniki_Paski.sb_PASKI.Value = Not Znaczniki_Paski.sb_PASKI.Value

            SettingsExport.SettingsExporter.SaveStripeSettings(My.Settings.Zestaw, False)
            ButtonX_ZnacznikiPaski.Checked = Znaczniki_Paski.sb_PASKI.Value

            SettingsExport.SettingsExporter.RecalculatePrintArea()

            tabela.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Margin marks use the scheme. A right click saves through `SaveMarginSettingsFile`, and both
    ''' branches recalculate the print area.
    ''' </summary>
    Private Sub HandleMarginMarkersMouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ButtonX_ZnacznikiMarginesy.MouseUp

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Znaczniki_Marginesy.ShowDialog()
            ButtonX_ZnacznikiMarginesy.Checked = Znaczniki_Marginesy.sb_MARGINESY.Value

            SettingsExport.SettingsExporter.RecalculatePrintArea()

            tabela.Focus()
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The order is the same as in the other handlers: flip, save, sync the button,
            ' recalculate, then refocus the table.
            Znaczniki_Marginesy.sb_MARGINESY.Value = Not Znaczniki_Marginesy.sb_MARGINESY.Value

            SettingsExport.SettingsExporter.SaveMarginSettingsFile(My.Settings.Zestaw, False)
            ButtonX_ZnacznikiMarginesy.Checked = Znaczniki_Marginesy.sb_MARGINESY.Value

            SettingsExport.SettingsExporter.RecalculatePrintArea()

            tabela.Focus()
        End If

    End Sub

#End Region

End Class
End Namespace
