' A modal dialog for choosing the colour of printed marks, either as plain CMYK or as a named spot
' ink whose CMYK alternate and tint are edited here. Spot inks are stored in
' SettingsExporter.DocumentMetadata as name to "C!M!Y!K" strings and saved with SaveSpotColors.
' Every up-down, slider and ink change writes into ImpositionState at once and redraws a small PDF
' swatch through Pokaz_kolor. Load snapshots ImpositionState, FormClosing puts the snapshot back
' unless OK set the close flag, and Stop_Update_CMYK_SPOT records whether OK must also write the
' current CMYK values back into the ink list.
Imports System.Runtime.ConstrainedExecution
Imports DevComponents.DotNetBar.Controls
Imports Prinera.ModifyPDF
Imports App.Geometry
Imports SettingsExport
Imports O2S.Components.PDFView4NET
Imports System.IO
Namespace Prinera
''' <summary>
''' Dialog that edits the mark colour directly in ImpositionState while open. It restores the values
''' captured in Load unless it was closed through OK.
''' </summary>
Public Class Form_Kolor
    ' The fixed spot entry SettingsExporter always adds to DocumentMetadata, and the name a new ink may not keep.
    Const txtBuiltIn As String = "Registration", txtNowyPantone As String = ""
    ''' <summary>
    ''' Snapshot of ImpositionState taken in Load and written back by FormClosing; CMYK_PDF holds
    ''' the IsSpotColor value.
    ''' </summary>
    Dim CMYKC_PDF, CMYKK_PDF, CMYKM_PDF, CMYKY_PDF As Integer
    Dim CMYK_PDF As Boolean
    Dim SpotNazwa_PDF As String
    Dim Tinta_PDF As Byte
    ''' <summary>
    ''' Set True only by OK just before Close, so every other way of closing restores the snapshot.
    ''' </summary>
    Private Zamkniecie_przez_Ok_Anuluj As Boolean
    ''' <summary>
    ''' False means the spot ink shown has unsaved CMYK or tint edits that OK must store in
    ''' DocumentMetadata. Value, tint and New changes in spot mode clear it; selecting, saving,
    ''' deleting and Cancel set it.
    ''' </summary>
    Private Stop_Update_CMYK_SPOT As Boolean = True
    ''' <summary>
    ''' Holds the swatch PDF that the preview control loads; each Pokaz_kolor call replaces it and
    ''' FormClosing disposes the stream held at that time.
    ''' </summary>
    Dim STR_Pasek_FS As System.IO.MemoryStream = New MemoryStream
    ''' <summary>
    ''' Builds the swatch from the four up-downs, scaled from percent to the 0..1 range DynamicPDF
    ''' expects, so C=20 becomes 0.2. In spot mode the CMYK value becomes the alternate of an ink
    ''' named after the combo text, at the slider tint, so tint 60 gives a 0.6 spot colour. The
    ''' built-in name uses ImpositionState.CutMarkInk instead.
    ''' </summary>
    Public Sub Pokaz_kolor()
        Dim Temp_Color As ceTe.DynamicPDF.Color
        Temp_Color = New ceTe.DynamicPDF.CmykColor(nudC.Value / 100, nudM.Value / 100, nudY.Value / 100, nudK.Value / 100)
        If ButtonX_ColorSpot.Checked = True Then
            Dim TempColorCMYK As ceTe.DynamicPDF.CmykColor = _
                           New ceTe.DynamicPDF.CmykColor(nudC.Value / 100, nudM.Value / 100, nudY.Value / 100, nudK.Value / 100)
            Dim Temp_Spotcolor As ceTe.DynamicPDF.SpotColorInk = _
                            New ceTe.DynamicPDF.SpotColorInk(CBox_ListaSpot.Text, TempColorCMYK)
            Temp_Color = New ceTe.DynamicPDF.SpotColor(SliderTinta.Value / 100, Temp_Spotcolor)
            If CBox_ListaSpot.Text = txtBuiltIn Then
                Temp_Color = New ceTe.DynamicPDF.SpotColor(SliderTinta.Value / 100, ImpositionState.CutMarkInk)
            End If

        End If
        ' A fresh stream per call, so the preview never loads a document drawn on top of an older
        ' one.
        STR_Pasek_FS = New MemoryStream
        Dim Dokument_Pasek As New ceTe.DynamicPDF.Document
        Dim Strona_Pasek As ceTe.DynamicPDF.Page
        ' A 128 by 50 page with a rectangle 130 wide, so the fill covers the whole page.
        Strona_Pasek = New ceTe.DynamicPDF.Page(128, 50, 0)
        Strona_Pasek.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(0, 0, 130, 50, 0, Temp_Color))
        Dokument_Pasek.Pages.Add(Strona_Pasek)
        Dokument_Pasek.Draw(STR_Pasek_FS)
        PdfDocumentPasek.Load(STR_Pasek_FS)
    End Sub

    ''' <summary>
    ''' Mirrors the value to its slider, and in spot mode marks the ink as edited before redrawing.
    ''' The inequality check stops the slider handler from echoing the value back in a loop.
    ''' </summary>
    Private Sub nudC_ValueChanged(d As Object, e As EventArgs) Handles nudC.ValueChanged
        If SliderC.Value <> nudC.Value Then
            SliderC.Value = nudC.Value
        End If
        If ButtonX_ColorSpot.Checked = True Then
            Stop_Update_CMYK_SPOT = False
        End If
        Pokaz_kolor()

    End Sub

    Private Sub nudM_ValueChanged(d As Object, e As EventArgs) Handles nudM.ValueChanged
        If SliderM.Value <> nudM.Value Then
            SliderM.Value = nudM.Value
        End If
        If ButtonX_ColorSpot.Checked = True Then
            Stop_Update_CMYK_SPOT = False
        End If
        Pokaz_kolor()

    End Sub

    Private Sub nudY_ValueChanged(d As Object, e As EventArgs) Handles nudY.ValueChanged
        If SliderY.Value <> nudY.Value Then
            SliderY.Value = nudY.Value
        End If
        If ButtonX_ColorSpot.Checked = True Then
            Stop_Update_CMYK_SPOT = False
        End If
        Pokaz_kolor()

    End Sub

    Private Sub nudK_ValueChanged(d As Object, e As EventArgs) Handles nudK.ValueChanged
        If SliderK.Value <> nudK.Value Then
            SliderK.Value = nudK.Value
        End If
        If ButtonX_ColorSpot.Checked = True Then
            Stop_Update_CMYK_SPOT = False
        End If
        Pokaz_kolor()

    End Sub

    ''' <summary>
    ''' Validates and stores pending spot edits first, then commits the mode, ink, tint and CMYK to
    ''' ImpositionState and closes with OK. Any failed name check returns before the close flag is
    ''' set, so the dialog stays open.
    ''' </summary>
    Private Sub ButtonOK_Click(d As Object, e As EventArgs) Handles ButtonOK.Click
        ' Runs only in spot mode with unsaved edits; for example C=20, M=0, Y=100, K=5 is stored
        ' as "20!0!100!5".
        If ButtonX_ColorCMYK.Checked = False And Stop_Update_CMYK_SPOT = False Then
            If CBox_ListaSpot.Text = "" Or CBox_ListaSpot.Text = txtNowyPantone Then
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtBledna_nazwa_koloru, My.Resources.ResourceStrings.txtBlad, "", "", "", "!"c, False)
                CBox_ListaSpot.Focus()
                Exit Sub
            Else
                Dim temp_CBox_SpotText As String = CBox_ListaSpot.Text.ToString
                ' Removing before adding makes saving an existing name overwrite its entry rather
                ' than add a second one.
                SettingsExporter.DocumentMetadata.Remove(CBox_ListaSpot.Text.ToString)
                SettingsExporter.DocumentMetadata.Add(CBox_ListaSpot.Text.ToString, CStr(nudC.Value).ToString & "!" & CStr(nudM.Value).ToString & "!" & CStr(nudY.Value).ToString & "!" & CStr(nudK.Value).ToString)

                ' Rebinding refreshes the list from the changed collection but can move the
                ' selection, so the typed name is put back afterwards.
                CBox_ListaSpot.DataSource = New BindingSource(SettingsExporter.DocumentMetadata, Nothing)
                CBox_ListaSpot.DisplayMember = "Nazwa"
                CBox_ListaSpot.Refresh()
                SettingsExporter.SaveSpotColors()
                CBox_ListaSpot.Text = temp_CBox_SpotText
            End If
        End If


        ' IsSpotColor False means CMYK, and the tint resets to 100.
        If ButtonX_ColorCMYK.Checked = True Then 'Zasilenie zmiennych przy powrocie do CMYK
            ' Choosing CMYK drops the spot state and resets the tint to 100.
            ImpositionState.IsSpotColor = False : ImpositionState.SpotTint = 100
        End If
        If ButtonX_ColorSpot.Checked = True Then 'Zasilenie do zmiennych przy wyborze 'SPOT
            If CBox_ListaSpot.Text = "" Or CBox_ListaSpot.Text = txtNowyPantone Then
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtBledna_nazwa_koloru, My.Resources.ResourceStrings.txtBlad, "", "", "", "!"c, False)
                CBox_ListaSpot.Focus()
                Exit Sub
            Else
                ImpositionState.SpotColorName = CBox_ListaSpot.Text
                ImpositionState.IsSpotColor = True
                ImpositionState.SpotTint = SliderTinta.Value
            End If
        End If
        ' C, M, Y and K are stored in CyanPercent, MagentaPercent, YellowPercent and BlackPercent. Load and
        ' FormClosing use the same mapping.
        ImpositionState.CyanPercent = nudC.Value : ImpositionState.MagentaPercent = nudM.Value : ImpositionState.YellowPercent = nudY.Value : ImpositionState.BlackPercent = nudK.Value
        DialogResult = System.Windows.Forms.DialogResult.OK
        Zamkniecie_przez_Ok_Anuluj = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the close flag so FormClosing rolls back everything changed while the dialog was
    ''' open.
    ''' </summary>
    Private Sub ButtonAnuluj_Click(d As Object, e As EventArgs) Handles ButtonAnuluj.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Stop_Update_CMYK_SPOT = True
        ' Leaves the flag False, so FormClosing restores the snapshot.
        Zamkniecie_przez_Ok_Anuluj = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the chosen ink into the editors and ImpositionState. It is skipped while IsLoading is
    ''' set, which the spot command uses around rebinding the list.
    ''' </summary>
    Private Sub CBox_ListaSpot_SelectedIndexChanged(d As Object, e As EventArgs) Handles CBox_ListaSpot.SelectedIndexChanged
        If SettingsExporter.IsLoading = True Then Exit Sub
        ' The built-in ink cannot be edited, saved, deleted or tinted here.
        If CBox_ListaSpot.Text = txtBuiltIn Then
            TableLayoutPanel1.Enabled = False
            ButtonX_Zapisz.Enabled = False
            ButtonX_Usun.Enabled = False
            SliderTinta.Enabled = False
        Else
            TableLayoutPanel1.Enabled = True
            ButtonX_Zapisz.Enabled = True
            ButtonX_Usun.Enabled = True
            SliderTinta.Enabled = True
        End If
        Try
            ' A missing name, fewer than four "!" parts or a non-numeric part throws, and the
            ' catch falls back to 0/0/0/100.
            Dim achArray() As String = Split(SettingsExporter.DocumentMetadata.Item(CBox_ListaSpot.Text).ToString, "!")
            nudC.Value = CInt(achArray(0))
            nudM.Value = CInt(achArray(1))
            nudY.Value = CInt(achArray(2))
            nudK.Value = CInt(achArray(3))
        Catch ex As Exception
            nudC.Value = 0
            nudM.Value = 0
            nudY.Value = 0
            nudK.Value = 100
        Finally
            ' Runs whether parsing worked or not, so ImpositionState always matches the up-downs
            ' shown.
            ImpositionState.CyanPercent = nudC.Value : ImpositionState.MagentaPercent = nudM.Value : ImpositionState.YellowPercent = nudY.Value : ImpositionState.BlackPercent = nudK.Value
        End Try
        ' Setting the up-downs above cleared the edit flag through their handlers; setting it
        ' again here means merely selecting an ink is not treated as an edit.
        ImpositionState.SpotColorName = CBox_ListaSpot.Text : Stop_Update_CMYK_SPOT = True
    End Sub

    ''' <summary>
    ''' Deletes the ink named in the combo box from the list and persists the change at once.
    ''' </summary>
    Private Sub ButtonX_Usun_Click(d As Object, e As EventArgs) Handles ButtonX_Usun.Click
        Stop_Update_CMYK_SPOT = True
        SettingsExporter.DocumentMetadata.Remove(CBox_ListaSpot.Text)
        SettingsExporter.SaveSpotColors()
        CBox_ListaSpot.DataSource = New BindingSource(SettingsExporter.DocumentMetadata, Nothing)
        CBox_ListaSpot.DisplayMember = "Nazwa"
        CBox_ListaSpot.Refresh()
    End Sub

    ''' <summary>
    ''' Stores the current CMYK values under the typed name and persists them without closing the
    ''' dialog. The edit flag is set first, so OK will not store them again.
    ''' </summary>
    Private Sub ButtonX_Zapisz_Click(d As Object, e As EventArgs) Handles ButtonX_Zapisz.Click
        Stop_Update_CMYK_SPOT = True
        If CBox_ListaSpot.Text = "" Or CBox_ListaSpot.Text = txtNowyPantone Then
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtBledna_nazwa_koloru, My.Resources.ResourceStrings.txtBlad, "", "", "", "!"c, False)
            CBox_ListaSpot.Focus()
            Exit Sub
        Else
            Dim temp_CBox_SpotText As String = CBox_ListaSpot.Text.ToString
            SettingsExporter.DocumentMetadata.Remove(CBox_ListaSpot.Text.ToString)
            SettingsExporter.DocumentMetadata.Add(CBox_ListaSpot.Text.ToString, CStr(nudC.Value).ToString & "!" & CStr(nudM.Value).ToString & "!" & CStr(nudY.Value).ToString & "!" & CStr(nudK.Value).ToString)

            CBox_ListaSpot.DataSource = New BindingSource(SettingsExporter.DocumentMetadata, Nothing)
            CBox_ListaSpot.DisplayMember = "Nazwa"
            CBox_ListaSpot.Refresh()
            SettingsExporter.SaveSpotColors()
            CBox_ListaSpot.Text = temp_CBox_SpotText
        End If
    End Sub

    ''' <summary>
    ''' Starts a new ink with an empty name and 50% on each channel. The edit flag is cleared after
    ''' the value changes, so OK insists on a valid name before closing.
    ''' </summary>
    Private Sub ButtonX_Nowy_Click(d As Object, e As EventArgs) Handles ButtonX_Nowy.Click
        Stop_Update_CMYK_SPOT = False
        CBox_ListaSpot.Text = "" : nudC.Value = 50 : nudM.Value = 50 : nudY.Value = 50 : nudK.Value = 50
        TableLayoutPanel1.Enabled = True
        CBox_ListaSpot.Focus() : ButtonX_Usun.Enabled = True : ButtonX_Zapisz.Enabled = True
    End Sub

    ''' <summary>
    ''' Snapshots ImpositionState, then fills the controls from it. The up-down changes fire their
    ''' handlers, which redraw and write back the same values.
    ''' </summary>
    Private Sub Form_Kolor_Load(d As Object, e As EventArgs) Handles MyBase.Load
        CMYKC_PDF = ImpositionState.CyanPercent
        CMYKK_PDF = ImpositionState.BlackPercent
        CMYKM_PDF = ImpositionState.MagentaPercent
        CMYKY_PDF = ImpositionState.YellowPercent
        CMYK_PDF = ImpositionState.IsSpotColor
        SpotNazwa_PDF = ImpositionState.SpotColorName
        Tinta_PDF = ImpositionState.SpotTint
        ' The form stays invisible until Shown, while the controls are being filled.
        Me.Opacity = 0
        SettingsExporter.ApplyColorScheme(Me)
        ButtonX_Zapisz.Checked = False : ButtonX_Usun.Checked = False : ButtonX_Nowy.Checked = False
        BtnKasujC.Checked = False : BtnKasujK.Checked = False : BtnKasujM.Checked = False : BtnKasujY.Checked = False

        nudC.Value = ImpositionState.CyanPercent : nudM.Value = ImpositionState.MagentaPercent : nudY.Value = ImpositionState.YellowPercent : nudK.Value = ImpositionState.BlackPercent
        SliderTinta.Value = ImpositionState.SpotTint : CBox_ListaSpot.Text = ImpositionState.SpotColorName

        ' Exactly one command runs, chosen by IsSpotColor.
        If ImpositionState.IsSpotColor = False Then
            ' Exactly one of the two commands runs, depending on IsSpotColor. It sets the toggle
            ' buttons and loads the ink list.
            CMD_CMYKPerformClick.Execute()
        End If
        If ImpositionState.IsSpotColor = True Then
            CMD_SpotPerformClick.Execute()
        End If
        Pokaz_kolor()
        ' Cleared after setup, so closing any way other than OK restores the snapshot.
        Zamkniecie_przez_Ok_Anuluj = False

        ButtonOK.Focus()
    End Sub

    ''' <summary>
    ''' Updates the caption, for example "&lt;txtOdcien&gt; 60%", and writes the tint straight into
    ''' ImpositionState. In spot mode this marks the ink as edited.
    ''' </summary>
    Private Sub SliderTinta_ValueChanged(d As Object, e As EventArgs) Handles SliderTinta.ValueChanged
        SliderTinta.Text = My.Resources.ResourceStrings.txtOdcien & " " & SliderTinta.Value & "%"
        If ButtonX_ColorSpot.Checked = True Then
            Stop_Update_CMYK_SPOT = False
        End If
        ImpositionState.SpotTint = SliderTinta.Value
        Pokaz_kolor()
    End Sub

    ''' <summary>
    ''' Mirrors the slider into the up-down only when they differ. The up-down handler then redraws
    ''' and marks edits.
    ''' </summary>
    Private Sub SliderC_ValueChanged(d As Object, e As EventArgs) Handles SliderC.ValueChanged

        If SliderC.Value <> nudC.Value Then
            nudC.Value = SliderC.Value
        End If
    End Sub

    Private Sub SliderM_ValueChanged(d As Object, e As EventArgs) Handles SliderM.ValueChanged

        If SliderM.Value <> nudM.Value Then
            nudM.Value = SliderM.Value
        End If
    End Sub

    Private Sub SliderY_ValueChanged(d As Object, e As EventArgs) Handles SliderY.ValueChanged

        If SliderY.Value <> nudY.Value Then
            nudY.Value = SliderY.Value
        End If
    End Sub

    Private Sub SliderK_ValueChanged(d As Object, e As EventArgs) Handles SliderK.ValueChanged

        If SliderK.Value <> nudK.Value Then
            nudK.Value = SliderK.Value
        End If
    End Sub

    ''' <summary>
    ''' Goes through nudC.ValueChanged, so the slider, the edit flag and the preview follow.
    ''' </summary>
    Private Sub BtnKasujC_Click(d As Object, e As EventArgs) Handles BtnKasujC.Click
        nudC.Value = 0
    End Sub

    Private Sub BtnKasujM_Click(d As Object, e As EventArgs) Handles BtnKasujM.Click
        nudM.Value = 0
    End Sub

    Private Sub BtnKasujY_Click(d As Object, e As EventArgs) Handles BtnKasujY.Click
        nudY.Value = 0
    End Sub

    ''' <summary>
    ''' Switches the dialog to spot mode and rebinds the ink list, with IsLoading set so the
    ''' selection handler does not run. SelectedIndex = 0 assumes the list has at least one entry.
    ''' </summary>
    Private Sub CMD_SpotPerformClick_Executed(d As Object, e As EventArgs) Handles CMD_SpotPerformClick.Executed
        ImpositionState.IsSpotColor = True
        tlpKD.Visible = True : SliderTinta.Visible = True
        ButtonX_ColorSpot.Checked = True : ButtonX_ColorCMYK.Checked = False
        tlpKD.Enabled = True
        TableLayoutPanel1.Enabled = True
        SettingsExporter.IsLoading = True ' Przerwanie Update w CBox_ListaSpot
        CBox_ListaSpot.DataSource = New BindingSource(SettingsExporter.DocumentMetadata, Nothing)
        CBox_ListaSpot.DisplayMember = "Nazwa"
        CBox_ListaSpot.SelectedIndex = 0
        SettingsExporter.IsLoading = False
        ' An empty, Nothing, "auto" (in any case) or placeholder name falls back to the built-in
        ' ink.
        If ImpositionState.SpotColorName = txtBuiltIn OrElse ImpositionState.SpotColorName = txtNowyPantone OrElse ImpositionState.SpotColorName = "" OrElse ImpositionState.SpotColorName Is Nothing OrElse ImpositionState.SpotColorName.ToLower = "auto" Then
            ImpositionState.SpotColorName = txtBuiltIn
        End If
        CBox_ListaSpot.Text = ImpositionState.SpotColorName
        ' Expects the name to be a key of DocumentMetadata. As in the selection handler, a
        ' missing name or a malformed entry falls back to 0/0/0/100.
        Try
            Dim achArray() As String = Split(SettingsExporter.DocumentMetadata.Item(CBox_ListaSpot.Text).ToString, "!")
            nudC.Value = CInt(achArray(0))
            nudM.Value = CInt(achArray(1))
            nudY.Value = CInt(achArray(2))
            nudK.Value = CInt(achArray(3))
        Catch ex As Exception
            nudC.Value = 0
            nudM.Value = 0
            nudY.Value = 0
            nudK.Value = 100
        End Try
        ' Written after the try block so ImpositionState matches the up-downs whether or not the
        ' entry parsed.
        ImpositionState.CyanPercent = nudC.Value : ImpositionState.MagentaPercent = nudM.Value : ImpositionState.YellowPercent = nudY.Value : ImpositionState.BlackPercent = nudK.Value
        If ImpositionState.SpotColorName = txtBuiltIn Then
            TableLayoutPanel1.Enabled = False
            ButtonX_Zapisz.Enabled = False
            ButtonX_Usun.Enabled = False
            SliderTinta.Enabled = False
        Else
            TableLayoutPanel1.Enabled = True
            ButtonX_Zapisz.Enabled = True
            ButtonX_Usun.Enabled = True
            SliderTinta.Enabled = True
        End If
        ' Redraws here only when the tint is below 100. Otherwise the preview relies on the
        ' redraws from the up-down changes above and in Load.
        If SliderTinta.Value < 100 Then
            Pokaz_kolor()
        End If
    End Sub

    ''' <summary>
    ''' Switches to CMYK mode. The spot controls are hidden and the up-downs are reloaded from
    ''' ImpositionState, so CMYK values already changed there are kept.
    ''' </summary>
    Private Sub CMD_CMYKPerformClick_Executed(d As Object, e As EventArgs) Handles CMD_CMYKPerformClick.Executed
        ImpositionState.IsSpotColor = False
        tlpKD.Visible = False : SliderTinta.Visible = False
        ButtonX_ColorSpot.Checked = False : ButtonX_ColorCMYK.Checked = True
        tlpKD.Enabled = False
        TableLayoutPanel1.Enabled = True
        nudC.Value = ImpositionState.CyanPercent : nudM.Value = ImpositionState.MagentaPercent : nudY.Value = ImpositionState.YellowPercent : nudK.Value = ImpositionState.BlackPercent
        SliderTinta.Enabled = False
        If SliderTinta.Value < 100 Then
            Pokaz_kolor()
        End If
    End Sub

    Private Sub ButtonX_ColorSpot_Click(d As Object, e As EventArgs) Handles ButtonX_ColorSpot.Click

    End Sub

    Private Sub BtnKasujK_Click(d As Object, e As EventArgs) Handles BtnKasujK.Click
        nudK.Value = 0
    End Sub

    ''' <summary>
    ''' Makes the form visible once it is first shown, after Load has finished filling the controls.
    ''' </summary>
    Private Sub Form_Kolor_Shown(d As Object, e As EventArgs) Handles MyBase.Shown
        Me.Opacity = 100
    End Sub

    ''' <summary>
    ''' For any close except OK, including Cancel and the window's close box, writes the Load
    ''' snapshot back into ImpositionState. The swatch stream is disposed in both cases.
    ''' </summary>
    Private Sub Form_Kolor_FormClosing(d As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If Zamkniecie_przez_Ok_Anuluj = False Then
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Me.Opacity = 0
            ImpositionState.CyanPercent = CMYKC_PDF
            ImpositionState.BlackPercent = CMYKK_PDF
            ImpositionState.MagentaPercent = CMYKM_PDF
            ImpositionState.YellowPercent = CMYKY_PDF
            ImpositionState.IsSpotColor = CMYK_PDF
            ImpositionState.SpotColorName = SpotNazwa_PDF
            ImpositionState.SpotTint = Tinta_PDF
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End If

        STR_Pasek_FS.Dispose()
    End Sub

End Class

End Namespace
