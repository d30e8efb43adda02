' Lets the user choose a default order through a modal dialog, and turns the rows of the file list
' into imposition sheets. The generate handler runs in a fixed order: it clears the output
' directory and layout flags, then runs verification, then works out how many passes the rows
' need, then asks about unequal bleeds, and finally hands off to the progress form's generator.
' The pass count and recent count are stored on the shared SettingsExporter, and so are the
' decoration and error-level settings. The active sheet index is saved before the generator runs
' and put back after it.
Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Obsługa dwustronnego druku"
    ''' <summary>
    ''' Shows the default-order dialog modally and only returns once it is closed.
    ''' </summary>
    Private Sub ShowDefaultOrderDialog(ByVal d As Object, ByVal e As System.EventArgs) Handles btn_KolejnoscDomyslna.Click
        Form_DomyslnaKolejnoscNiepelnych.ShowDialog()
    End Sub
#End Region

#Region "Obsługa tworzenia szablonu"
    Private Sub GenerateSheetsClick(ByVal d As Object, ByVal e As System.EventArgs) Handles btnWykonajSzablon.Click

        ' These resets come before verification, so a later early exit still leaves the output
        ' directory empty and the grid and split-page flags off.
        SettingsExport.SettingsExporter.CleanOutputDirectory()

        Imposition.LayoutCalculator.ForceSecondaryGrid = False

        App.Geometry.ImpositionState.IsSplitPages = False

        If Weryfikuj_przed_wykonaj() = False Then
            SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtBladWeryfikacji, My.Resources.ResourceStrings.txtOstrzezenie, "", "", "", "?"c, False)
            Exit Sub
        End If

        SettingsExport.SettingsExporter.DecorationsEnabled = False
        Okresl_Startowy_nazwa_testpdf_full()

        ' The group size is the row count minus RetryCount. PassCounter is the number of whole
        ' groups, found by integer division. For example, 10 rows with RetryCount 6 gives groups
        ' of 4 and 2 whole passes.
        SettingsExport.SettingsExporter.ErrorCount = DGW_ListaPlikowI.RowCount - SettingsExport.SettingsExporter.RetryCount
        SettingsExport.SettingsExporter.PassCounter = DGW_ListaPlikowI.RowCount \ SettingsExport.SettingsExporter.ErrorCount


        ' When the rows do not divide evenly, the message lists the whole passes, the group size
        ' and the leftover. Mod binds tighter than &, so with the numbers above it shows 2, 4 and
        ' 2. A Cancel result aborts before anything is generated.
        If DGW_ListaPlikowI.RowCount Mod SettingsExport.SettingsExporter.ErrorCount <> 0 Then
            If SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtAkcydensySzablon1 & SettingsExport.SettingsExporter.PassCounter & "" & My.Resources.ResourceStrings.txtAkcydensySzablon2 & SettingsExport.SettingsExporter.ErrorCount & "" & My.Resources.ResourceStrings.txtAkcydensySzablon3 & DGW_ListaPlikowI.RowCount Mod SettingsExport.SettingsExporter.ErrorCount & "" & My.Resources.ResourceStrings.txtAkcydensySzablon4 & "" & My.Resources.ResourceStrings.txtKontynuowac, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.Cancel Then Exit Sub
        End If

        ' The rest of the handler runs only when ActiveSourceTab is an empty string; otherwise it
        ' just refreshes the form.
        If SettingsExport.SettingsExporter.ActiveSourceTab = "" Then

            ' The six checks cover every pair of the four bleed values. Once the user agrees to
            ' continue, Maj_rozne_spady turns False and every later check is skipped, so at most
            ' one prompt appears. For example, with Sd=3, Sg=3, Sl=5 and Sp=3, the Sl/Sp check is
            ' the one that asks.
            If ChB_SpadyRowne_i.Checked = False Then
                Dim Maj_rozne_spady As Boolean = True

                If NUD_Sd_i.Value <> NUD_Sg_i.Value And Maj_rozne_spady = True Then
                    If SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtAkcydensy_rozne_spady1 & "" & My.Resources.ResourceStrings.txtKontynuowac, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.Cancel Then
                        Exit Sub
                    Else
                        Maj_rozne_spady = False
                    End If
                End If

                If NUD_Sl_i.Value <> NUD_Sp_i.Value And Maj_rozne_spady = True Then
                    If SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtAkcydensy_rozne_spady1 & "" & My.Resources.ResourceStrings.txtKontynuowac, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.Cancel Then
                        Exit Sub
                    Else
                        Maj_rozne_spady = False
                    End If
                End If

                If NUD_Sd_i.Value <> NUD_Sl_i.Value And Maj_rozne_spady = True Then
                    If SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtAkcydensy_rozne_spady1 & "" & My.Resources.ResourceStrings.txtKontynuowac, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.Cancel Then
                        Exit Sub
                    Else
                        Maj_rozne_spady = False
                    End If
                End If

                If NUD_Sd_i.Value <> NUD_Sp_i.Value And Maj_rozne_spady = True Then
                    If SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtAkcydensy_rozne_spady1 & "" & My.Resources.ResourceStrings.txtKontynuowac, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.Cancel Then
                        Exit Sub
                    Else
                        Maj_rozne_spady = False
                    End If
                End If

                If NUD_Sg_i.Value <> NUD_Sl_i.Value And Maj_rozne_spady = True Then
                    If SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtAkcydensy_rozne_spady1 & "" & My.Resources.ResourceStrings.txtKontynuowac, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.Cancel Then
                        Exit Sub
                    Else
                        Maj_rozne_spady = False
                    End If
                End If

                ' This is the last pair, so it does not need to clear the flag after the user
                ' continues.
                If NUD_Sg_i.Value <> NUD_Sp_i.Value And Maj_rozne_spady = True Then
                    If SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtAkcydensy_rozne_spady1 & "" & My.Resources.ResourceStrings.txtKontynuowac, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.Cancel Then
                        Exit Sub
                    End If
                End If


            End If
            App.Geometry.ImpositionState.IsRotated = False

            ' The active sheet index is kept here and restored once generation finishes.
            Dim V As Integer = App.Geometry.ImpositionState.ActiveSheetIndex
            SettingsExport.SettingsExporter.ErrorLevelSetting = "FALSE"
            ' This adds one pass for a partial group, which rounds the division up. With 10 rows
            ' in groups of 4, PassCounter becomes 3, and RecentCount takes that value.
            If DGW_ListaPlikowI.RowCount Mod SettingsExport.SettingsExporter.ErrorCount <> 0 Then
                SettingsExport.SettingsExporter.PassCounter += 1
            End If

            SettingsExport.SettingsExporter.RecentCount = SettingsExport.SettingsExporter.PassCounter
            SettingsExport.SettingsExporter.DecorationsEnabled = False
            SettingsExport.SettingsExporter.ErrorLevelSetting = "FALSE"

            ' The save dialog is seeded with the folder and file name from LastErrorCode. The
            ' overwrite prompt is switched off, so choosing an existing name does not raise a
            ' question.
            SaveFileDialog1.InitialDirectory = IO.Path.GetDirectoryName(App.Geometry.ImpositionState.LastErrorCode)
            SaveFileDialog1.FileName = IO.Path.GetFileName(App.Geometry.ImpositionState.LastErrorCode)
            SaveFileDialog1.OverwritePrompt = False

            ' When asking for a name is on, a confirmed choice is written back to LastErrorCode
            ' before generation. Cancelling leaves without generating, and the active sheet index
            ' has not been changed at that point.
            If SB_PytajONazwe2.Value = True Then
                If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                    App.Geometry.ImpositionState.LastErrorCode = SaveFileDialog1.FileName
                Else
                    Exit Sub
                End If
                ' Disposing the default progress form after the run means the next access through
                ' My.Forms builds a new instance.
                Form_PasekWykonaj.GENERUJ_ARKUSZE_IMPOZYCYJNE(True)

                Form_PasekWykonaj.Dispose()
            End If


            ' When asking for a name is off, generation runs straight away with the path already
            ' stored in LastErrorCode.
            If SB_PytajONazwe2.Value = False Then
                Form_PasekWykonaj.GENERUJ_ARKUSZE_IMPOZYCYJNE(True)
                Form_PasekWykonaj.Dispose()
            End If

            App.Geometry.ImpositionState.ActiveSheetIndex = V

        End If
        ' The form is redrawn whichever ActiveSourceTab branch was taken; the early exits return
        ' before this point.
        Me.Refresh()
    End Sub

#End Region

End Class
End Namespace
