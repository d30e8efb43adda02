' Handles the buttons and switches of a form that processes pages of the PDF named by
' NazwaPDFprzetwarzany, and draws a measuring grid onto a DynamicPDF page. The click handler first
' waits until the output file can be prepared, then checks the optional page-range text character
' by character. It then fills the shared _selectedPages array, one flag per source page, and
' passes control to Dodaj_Spady. When IsBorderVisible is set, it calls Dodaj_Spady_z_Tabeli
' instead and closes the form. The grid routine takes its margins from the four NUD_Spad controls
' and its page size from SettingsExporter.CurrentPage.
Imports ceTe.DynamicPDF
Imports System.IO
Imports System.Drawing.Drawing2D
Imports DevComponents.DotNetBar

Namespace Prinera
Partial Class Dodatkowe_Spadododawacz_OK
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' The range text box and its label follow the switch. Focus moves to the text box so the user
    ''' can type a range at once.
    ''' </summary>
    Private Sub PageRangeToggled(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SB_ZakresStron.ValueChanged
        TextBox_Zakres.Visible = SB_ZakresStron.Value
        LabelX1.Visible = SB_ZakresStron.Value
        TextBox_Zakres.Focus()
    End Sub

    ''' <summary>
    ''' The steps run in a fixed order: prepare the output file, validate the range text, build
    ''' _selectedPages, then process. Any failed step exits before later steps run.
    ''' </summary>
    Private Sub ProcessPagesClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DodajSpady.Click

        '###################################################
        '____________Dodawanie spadow_____________________
        '###################################################

        Do While Not App.Geometry.ImpositionState.TryPrepareOutputFile(IO.Path.GetDirectoryName(NazwaPDFprzetwarzany) & StringTable.StringTable.LookupString(43462) & IO.Path.GetFileNameWithoutExtension(NazwaPDFprzetwarzany) & SettingsExport.SettingsExporter.OutputFileSuffix & StringTable.StringTable.LookupString(43468))

            ' The loop keeps retrying TryPrepareOutputFile until it succeeds. Its only other exit
            ' is the lock flag, which leaves the handler without processing anything.
            If App.Geometry.ImpositionState.IsOutputFileLocked = True Then Exit Sub

        Loop

        ' The flag is checked again after the loop, so a locked output file stops processing even
        ' when the last attempt returned True.
        If App.Geometry.ImpositionState.IsOutputFileLocked = True Then Exit Sub

        Dim ix As Integer


        If SB_ZakresStron.Value = True Then

            ' An empty range is rejected here, because the character scan below would accept an
            ' empty string.
            If TextBox_Zakres.Text.Length = 0 Then
                SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPodaj_numery_stron_do_przetworzenia, My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "?"c, False)
                Exit Sub
            End If

            ' Each character must equal one of thirteen allowed strings from the string table. The
            ' first character that matches none of them is added to the error message, and the
            ' handler exits.
            For ix = 1 To TextBox_Zakres.Text.Length
                If Mid(TextBox_Zakres.Text, ix, 1) <> StringTable.StringTable.LookupString(49008) And Mid(TextBox_Zakres.Text, ix, 1) <> StringTable.StringTable.LookupString(49028) And Mid(TextBox_Zakres.Text, ix, 1) <> StringTable.StringTable.LookupString(49048) And Mid(TextBox_Zakres.Text, ix, 1) <> StringTable.StringTable.LookupString(49068) And Mid(TextBox_Zakres.Text, ix, 1) <> StringTable.StringTable.LookupString(49088) And Mid(TextBox_Zakres.Text, ix, 1) <> StringTable.StringTable.LookupString(49108) And Mid(TextBox_Zakres.Text, ix, 1) <> StringTable.StringTable.LookupString(49128) And Mid(TextBox_Zakres.Text, ix, 1) <> StringTable.StringTable.LookupString(49148) And Mid(TextBox_Zakres.Text, ix, 1) <> StringTable.StringTable.LookupString(55376) And Mid(TextBox_Zakres.Text, ix, 1) <> StringTable.StringTable.LookupString(43630) And Mid(TextBox_Zakres.Text, ix, 1) <> StringTable.StringTable.LookupString(40474) And Mid(TextBox_Zakres.Text, ix, 1) <> StringTable.StringTable.LookupString(40490) And Mid(TextBox_Zakres.Text, ix, 1) <> StringTable.StringTable.LookupString(39170) Then
                    SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNiedozwolony_znak_w_definicji_zakresu & StringTable.StringTable.LookupString(40474) & Mid(TextBox_Zakres.Text, ix, 1), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
                    Exit Sub
                End If
            Next
        End If

        If Not SettingsExport.SettingsExporter.IsBorderVisible Then

            ' ReDim without Preserve allocates a new array with every flag False. Index 0 is never
            ' used, so pages map to 1..N; for example, 12 source pages give elements 0..12.
            ReDim _selectedPages(0)

            ReDim _selectedPages(CInt(App.Geometry.ImpositionState.SourcePageCountText))

            If SB_ZakresStron.Value = False Then
                ' With no range given, every page from 1 to the page count is selected before
                ' processing.
                For ix = 1 To CInt(App.Geometry.ImpositionState.SourcePageCountText)
                    _selectedPages(ix) = True
                Next

                Dodaj_Spady()

            Else

                ' ParsePageRange fills _selectedPages from the range text within the page count.
                ' Dodaj_Spady runs only when it returns True; otherwise no page is processed and
                ' the form stays open.
                If SettingsExport.SettingsExporter.ParsePageRange(Me.TextBox_Zakres.Text, _selectedPages, CInt(App.Geometry.ImpositionState.SourcePageCountText)) = True Then
                    Dodaj_Spady()
                End If
            End If
        End If

        ' This path does not use _selectedPages or the range text. It processes through
        ' Dodaj_Spady_z_Tabeli and then closes the form.
        If SettingsExport.SettingsExporter.IsBorderVisible Then
            Dodaj_Spady_z_Tabeli()
            Me.Close()
        End If
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Draws vertical and horizontal grid lines over the crop box, extended by the four margin
    ''' values. Coordinates are in the units that UnitScale converts to page units.
    ''' </summary>
    Public Sub Rysuj_Siatke_mm(ByVal MyPage As Page)

        ' Grey made only from 30% black in CMYK, shared by every grid line.
        Dim Kolor_Siatki As New CmykColor(0, 0, 0, 0.3)

        Dim ix As Integer

        ' Thin lines, 0.1 wide, are drawn at every unit. The upper bound is the crop-box width
        ' times ScaleFactor plus the right margin, converted by CInt, which rounds to the nearest
        ' integer. For example, with a width of 210 units and left and right margins of 3, ix runs
        ' from 3 to 213.
        For ix = CInt(Me.NUD_SpadL.Value) To CInt(Math.Round(SettingsExport.SettingsExporter.CurrentPage.CropBox.Width * SettingsExport.SettingsExporter.ScaleFactor, 5) + CDbl(Me.NUD_SpadP.Value))
            MyPage.Elements.Add(New PageElements.Line(ix * SettingsExport.SettingsExporter.UnitScale, CSng(Me.NUD_SpadG.Value) * SettingsExport.SettingsExporter.UnitScale, ix * SettingsExport.SettingsExporter.UnitScale, SettingsExport.SettingsExporter.CurrentPage.CropBox.Height + CSng(Me.NUD_SpadD.Value) * SettingsExport.SettingsExporter.UnitScale, 0.1, Kolor_Siatki))
        Next

        ' These lines count from the left margin, not from zero. With a left margin of 3, the 0.3
        ' lines fall at 3, 8, 13 and so on, and the 0.6 lines at 3, 13, 23. They are drawn on top
        ' of the thin lines at the same positions.
        For ix = CInt(Me.NUD_SpadL.Value) To CInt(Math.Round(SettingsExport.SettingsExporter.CurrentPage.CropBox.Width * SettingsExport.SettingsExporter.ScaleFactor, 5) + CDbl(Me.NUD_SpadP.Value)) Step 5
            MyPage.Elements.Add(New PageElements.Line(ix * SettingsExport.SettingsExporter.UnitScale, CSng(Me.NUD_SpadG.Value) * SettingsExport.SettingsExporter.UnitScale, ix * SettingsExport.SettingsExporter.UnitScale, SettingsExport.SettingsExporter.CurrentPage.CropBox.Height + CSng(Me.NUD_SpadD.Value) * SettingsExport.SettingsExporter.UnitScale, 0.3, Kolor_Siatki))
        Next
        For ix = CInt(Me.NUD_SpadL.Value) To CInt(Math.Round(SettingsExport.SettingsExporter.CurrentPage.CropBox.Width * SettingsExport.SettingsExporter.ScaleFactor, 5) + CDbl(Me.NUD_SpadP.Value)) Step 10
            MyPage.Elements.Add(New PageElements.Line(ix * SettingsExport.SettingsExporter.UnitScale, CSng(Me.NUD_SpadG.Value) * SettingsExport.SettingsExporter.UnitScale, ix * SettingsExport.SettingsExporter.UnitScale, SettingsExport.SettingsExporter.CurrentPage.CropBox.Height + CSng(Me.NUD_SpadD.Value) * SettingsExport.SettingsExporter.UnitScale, 0.6, Kolor_Siatki))
        Next

        ' Horizontal lines follow the same three-pass scheme, running from the top margin to the
        ' scaled crop-box height plus the bottom margin.
        For ix = CInt(Me.NUD_SpadG.Value) To CInt(Math.Round(SettingsExport.SettingsExporter.CurrentPage.CropBox.Height * SettingsExport.SettingsExporter.ScaleFactor, 5) + CDbl(Me.NUD_SpadD.Value))
            MyPage.Elements.Add(New PageElements.Line(CSng(Me.NUD_SpadL.Value) * SettingsExport.SettingsExporter.UnitScale, ix * SettingsExport.SettingsExporter.UnitScale, SettingsExport.SettingsExporter.CurrentPage.CropBox.Width + CSng(Me.NUD_SpadP.Value) * SettingsExport.SettingsExporter.UnitScale, ix * SettingsExport.SettingsExporter.UnitScale, 0.1, Kolor_Siatki))
        Next

        For ix = CInt(Me.NUD_SpadG.Value) To CInt(Math.Round(SettingsExport.SettingsExporter.CurrentPage.CropBox.Height * SettingsExport.SettingsExporter.ScaleFactor, 5) + CDbl(Me.NUD_SpadD.Value)) Step 5
            MyPage.Elements.Add(New PageElements.Line(CSng(Me.NUD_SpadL.Value) * SettingsExport.SettingsExporter.UnitScale, ix * SettingsExport.SettingsExporter.UnitScale, SettingsExport.SettingsExporter.CurrentPage.CropBox.Width + CSng(Me.NUD_SpadP.Value) * SettingsExport.SettingsExporter.UnitScale, ix * SettingsExport.SettingsExporter.UnitScale, 0.3, Kolor_Siatki))
        Next
        For ix = CInt(Me.NUD_SpadG.Value) To CInt(Math.Round(SettingsExport.SettingsExporter.CurrentPage.CropBox.Height * SettingsExport.SettingsExporter.ScaleFactor, 5) + CDbl(Me.NUD_SpadD.Value)) Step 10
            MyPage.Elements.Add(New PageElements.Line(CSng(Me.NUD_SpadL.Value) * SettingsExport.SettingsExporter.UnitScale, ix * SettingsExport.SettingsExporter.UnitScale, SettingsExport.SettingsExporter.CurrentPage.CropBox.Width + CSng(Me.NUD_SpadP.Value) * SettingsExport.SettingsExporter.UnitScale, ix * SettingsExport.SettingsExporter.UnitScale, 0.6, Kolor_Siatki))
        Next

    End Sub

    ''' <summary>
    ''' Warns when optimisation is switched on, but only while the main form's
    ''' Komunikat_sb_Optymalizacja flag is still True.
    ''' </summary>
    Private Sub ShowOptimizationWarning(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChB_Optymalizacja.ValueChanged
        If ChB_Optymalizacja.Value = True AndAlso My.Forms.Form_Glowna.Komunikat_sb_Optymalizacja = True Then

            ' The answer does not change the switch. In both branches, ticking the dialog's "don't
            ' show" box clears the flag, so later toggles skip the warning.
            If SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtKomunikatOptymalizacjaON, My.Resources.ResourceStrings.txtOstrzezenie, "", "", StringTable.StringTable.LookupString(40466), "?"c, True) = MsgBoxResult.Cancel Then
                If My.Forms.DialogForm.ChB_NiePokazujKomunikatu.Checked = True Then
                    My.Forms.Form_Glowna.Komunikat_sb_Optymalizacja = False
                Else
                    Exit Sub
                End If
            Else
                If My.Forms.DialogForm.ChB_NiePokazujKomunikatu.Checked = True Then
                    My.Forms.Form_Glowna.Komunikat_sb_Optymalizacja = False
                End If
            End If
        End If
    End Sub
End Class
End Namespace
