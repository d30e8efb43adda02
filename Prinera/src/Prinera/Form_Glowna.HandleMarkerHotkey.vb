' Handles two form events and provides one summary dispatcher for the main window.
' Podsumuj_skladke_I picks a summary routine from the gripper single-mode flag. A selection change
' in DataGridView_Skladka_M refreshes the layout buttons, but only when the page count validates
' and settings are not loading. A key press in either file-list grid opens the marker dialog bound
' to that letter, then copies the dialog's switch state back onto the matching ribbon button so
' the two agree.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar.SuperGrid
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging



Imports DevComponents.DotNetBar.Rendering

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    Sub Podsumuj_skladke_I()

        If App.Geometry.ImpositionState.IsGripperSingleMode Then
            Podsumuj_skladke_I_KreatorTrue()
        End If

        ' The flag is read again here instead of using Else, so if Podsumuj_skladke_I_KreatorTrue
        ' clears single mode, Podsumuj_skladke_I_KreatorFalse runs in the same call as well.
        If Not App.Geometry.ImpositionState.IsGripperSingleMode Then
            Podsumuj_skladke_I_KreatorFalse()


        End If


    End Sub

    Private Sub UpdateSummaryAvailability(d As Object, e As EventArgs) Handles DataGridView_Skladka_M.SelectionChanged
        ' AndAlso evaluates ValidatePageCount first, and IsLoading is checked only if it passes;
        ' either failing leaves the buttons untouched.
        If Imposition.LayoutCalculator.ValidatePageCount() AndAlso Not SettingsExport.SettingsExporter.IsLoading Then
            Imposition.LayoutCalculator.RefreshLayoutButtons(True)
        End If
    End Sub
    ''' <summary>
    ''' Shared by both file-list grids. Each letter is tested by its own If, and a key matching none
    ''' does nothing. e.Handled is never set, so the grid still receives the key.
    ''' </summary>
    Private Sub HandleMarkerHotkey(d As Object, e As KeyPressEventArgs) Handles DGW_ListaPlikowI.KeyPress, DGW_ListaPlikowM.KeyPress

        ' Letter members of Keys equal the uppercase character codes, and adding 32 gives the
        ' lowercase code. For example, 'n' is 110, which is Keys.N (78) plus 32, so both cases of
        ' the letter match.
        If Asc(e.KeyChar) = Keys.N Or Asc(e.KeyChar) = Keys.N + 32 Then
            ' ShowDialog is modal, so the Checked update below runs only after the dialog closes.
            ' It mirrors sb_NETTO.Value whether or not the user changed anything.
            Znaczniki_Netto.ShowDialog()
            ButtonX_ZnacznikiNetto.Checked = Znaczniki_Netto.sb_NETTO.Value
            ' Focus is moved to tabela after each dialog closes, as in every branch below.
            Me.tabela.Focus()
        End If

        If Asc(e.KeyChar) = Keys.B Or Asc(e.KeyChar) = Keys.B + 32 Then

            Znaczniki_Brutto.ShowDialog()
            ButtonX_ZnacznikiBrutto.Checked = Znaczniki_Brutto.sb_BRUTTO.Value
            Me.tabela.Focus()

        End If

        If Asc(e.KeyChar) = Keys.P Or Asc(e.KeyChar) = Keys.P + 32 Then

            Znaczniki_Pasery.ShowDialog()
            ButtonX_ZnacznikiPasery.Checked = Znaczniki_Pasery.sb_PASERY.Value
            Me.tabela.Focus()

        End If

        If Asc(e.KeyChar) = Keys.O Or Asc(e.KeyChar) = Keys.O + 32 Then

            Znaczniki_Opis.ShowDialog()
            ButtonX_ZnacznikiOpis.Checked = Znaczniki_Opis.sb_OPIS.Value

            Me.tabela.Focus()

        End If

        If Asc(e.KeyChar) = Keys.K Or Asc(e.KeyChar) = Keys.K + 32 Then

            Znaczniki_Paski.ShowDialog()
            ButtonX_ZnacznikiPaski.Checked = Znaczniki_Paski.sb_PASKI.Value
            Me.tabela.Focus()

        End If
        If Asc(e.KeyChar) = Keys.M Or Asc(e.KeyChar) = Keys.M + 32 Then

            Znaczniki_Marginesy.ShowDialog()
            ButtonX_ZnacznikiMarginesy.Checked = Znaczniki_Marginesy.sb_MARGINESY.Value

            Me.tabela.Focus()

        End If
        If Asc(e.KeyChar) = Keys.W Or Asc(e.KeyChar) = Keys.W + 32 Then

            Znaczniki_Wycinka.ShowDialog()
            ButtonX_ZnacznikiWycinka.Checked = Znaczniki_Wycinka.sb_WYCINKA.Value

            Me.tabela.Focus()

        End If


        ' From this letter on, the dialog opens only when its ribbon button is both enabled and
        ' visible. A hidden or disabled marker type therefore cannot be opened from the keyboard.
        If Asc(e.KeyChar) = Keys.C Or Asc(e.KeyChar) = Keys.C + 32 Then
            If Me.ButtonX_ZnacznikiWycinarek.Enabled = True And Me.ButtonX_ZnacznikiWycinarek.Visible = True Then
                Znaczniki_UCHIDA.ShowDialog()
                ButtonX_ZnacznikiWycinarek.Checked = Znaczniki_UCHIDA.sb_UCHIDA.Value


                Me.tabela.Focus()
            End If

        End If


        If Asc(e.KeyChar) = Keys.F Or Asc(e.KeyChar) = Keys.F + 32 Then
            If Me.ButtonX_ZnacznikiFalcowanie.Enabled = True And Me.ButtonX_ZnacznikiFalcowanie.Visible = True Then
                Znaczniki_Falcowanie.ShowDialog()
                ButtonX_ZnacznikiFalcowanie.Checked = Znaczniki_Falcowanie.sb_FALCOWANIE.Value

                Me.tabela.Focus()
            End If


        End If
        If Asc(e.KeyChar) = Keys.R Or Asc(e.KeyChar) = Keys.R + 32 Then
            If Me.ButtonX_ZnacznikiRedukcja.Enabled = True And Me.ButtonX_ZnacznikiRedukcja.Visible = True Then
                Znaczniki_Redukcja.ShowDialog()
                ButtonX_ZnacznikiRedukcja.Checked = Znaczniki_Redukcja.sb_REDUKCJA.Value

                Me.tabela.Focus()
            End If


        End If
        If Asc(e.KeyChar) = Keys.G Or Asc(e.KeyChar) = Keys.G + 32 Then
            If Me.ButtonX_ZnacznikiSygnaturaG.Enabled = True And Me.ButtonX_ZnacznikiSygnaturaG.Visible = True Then
                Znaczniki_Sygnatura.ShowDialog()
                ButtonX_ZnacznikiSygnaturaG.Checked = Znaczniki_Sygnatura.sb_SYGNATURA.Value

                Me.tabela.Focus()
            End If


        End If
        If Asc(e.KeyChar) = Keys.T Or Asc(e.KeyChar) = Keys.T + 32 Then
            If Me.ButtonX_ZnacznikiCrop.Enabled = True And Me.ButtonX_ZnacznikiCrop.Visible = True Then
                Znaczniki_Crop.ShowDialog()
                ButtonX_ZnacznikiCrop.Checked = Znaczniki_Crop.sb_CROP.Value

                Me.tabela.Focus()
            End If


        End If
        If Asc(e.KeyChar) = Keys.S Or Asc(e.KeyChar) = Keys.S + 32 Then
            If Me.ButtonX_ZnacznikiPasery2.Enabled = True And Me.ButtonX_ZnacznikiPasery2.Visible = True Then
                Znaczniki_BrutPas.ShowDialog()
                ButtonX_ZnacznikiPasery2.Checked = Znaczniki_BrutPas.sb_PASERY2.Value

                Me.tabela.Focus()

            End If
        End If
        If Asc(e.KeyChar) = Keys.U Or Asc(e.KeyChar) = Keys.U + 32 Then
            If Me.ButtonX_ZnacznikiUniversal.Enabled = True And Me.ButtonX_ZnacznikiUniversal.Visible = True Then
                ' The U key follows the same gated pattern but opens CustomMarksDialog and reads
                ' its sb_UNIWERSALNY switch.
                CustomMarksDialog.ShowDialog()
                ButtonX_ZnacznikiUniversal.Checked = CustomMarksDialog.sb_UNIWERSALNY.Value
                Me.tabela.Focus()


            End If


        End If
    End Sub

End Class
End Namespace
