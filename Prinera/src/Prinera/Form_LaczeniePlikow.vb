' A dialog for choosing how merged output files are printed, offering seven checkboxes that each
' stand for a fixed combination of the shared SettingsExporter flags IsDuplexPrint, IsCollated and
' IsLandscape. Load records which boxes were checked when the form opened. OK writes the flags
' from the current boxes. Cancel puts the recorded states back and writes the flags from them.
' While the user picks, each box's CheckedChanged handler updates the main form Form_Glowna: it
' relabels its merge button and turns its preview panel and plotter button on or off.
Imports SettingsExport
Imports DevComponents.DotNetBar

Namespace Prinera
Public Class Form_LaczeniePlikow 
#Region "    zmienne modułowe"
    ''' <summary>
    ''' These fields hold the checkbox states copied in Load, so Cancel can restore them. They are
    ''' public, so other code can read or overwrite them between Load and Cancel.
    ''' </summary>
    Public ChB_1_checked As Boolean
    Public ChB_1O_checked As Boolean
    Public ChB_A_checked As Boolean
    Public ChB_1A_checked As Boolean
    Public ChB_AO_checked As Boolean
    Public ChB_O_checked As Boolean
    Public ChB_1AO_checked As Boolean

#End Region

#Region "    zdarzenia modułu"


    ''' <summary>
    ''' Sets DialogResult to OK first, then turns the current checkbox states into the three
    ''' SettingsExporter flags and closes the form.
    ''' </summary>
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK

        ' The boxes are checked one after another with no Else, so when several are checked the
        ' last one in this sequence sets the flags. For example, with ChB_A and ChB_O both
        ' checked, ChB_A first sets duplex True, collated False and landscape False, then ChB_O
        ' replaces them with False, False and True. If no box is checked, the flags keep their
        ' earlier values.
        If ChB_1.Checked Then
            SettingsExporter.IsDuplexPrint = False
            SettingsExporter.IsCollated = True
            SettingsExporter.IsLandscape = False
        End If
        If ChB_1O.Checked Then
            SettingsExporter.IsDuplexPrint = False
            SettingsExporter.IsCollated = True
            SettingsExporter.IsLandscape = True
        End If

        If ChB_1A.Checked Then
            SettingsExporter.IsDuplexPrint = True
            SettingsExporter.IsCollated = True
            SettingsExporter.IsLandscape = False
        End If

        If ChB_A.Checked Then
            SettingsExporter.IsDuplexPrint = True
            SettingsExporter.IsCollated = False
            SettingsExporter.IsLandscape = False
        End If

        If ChB_AO.Checked Then
            SettingsExporter.IsDuplexPrint = True
            SettingsExporter.IsCollated = False
            SettingsExporter.IsLandscape = True
        End If

        If ChB_1AO.Checked Then
            SettingsExporter.IsDuplexPrint = True
            SettingsExporter.IsCollated = True
            SettingsExporter.IsLandscape = True
        End If

        If ChB_O.Checked Then
            SettingsExporter.IsDuplexPrint = False
            SettingsExporter.IsCollated = False
            SettingsExporter.IsLandscape = True
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs when the form first loads. The checkbox states are copied at this point, so Cancel
    ''' restores the states from load time, not from any later change.
    ''' </summary>
    Private Sub Form_LaczeniePlikow_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The form starts fully transparent and becomes visible only in the Shown handler, so the
        ' user never sees it before it is moved and recoloured.
        Me.Opacity = 0
        ChB_1_checked = ChB_1.Checked
        ChB_1O_checked = ChB_1O.Checked
        ChB_A_checked = ChB_A.Checked
        ChB_1A_checked = ChB_1A.Checked
        ChB_AO_checked = ChB_AO.Checked
        ChB_O_checked = ChB_O.Checked
        ChB_1AO_checked = ChB_1AO.Checked
        ' Opens the form just up and left of the mouse pointer. For example, with the pointer at
        ' (500, 300), the form's top-left corner goes to (475, 250).
        Me.Location = New System.Drawing.Point(Cursor.Position.X - 25, Cursor.Position.Y - 50)

        Call SettingsExporter.ApplyColorScheme(Me)
    End Sub

#End Region

#Region "    metody prywatne"
    ''' <summary>
    ''' Undoes the user's changes. DialogResult is set to Cancel, and the form is hidden before the
    ''' boxes are reset, so the reset is not shown on screen.
    ''' </summary>
    Private Sub btn_Anuluj_Click_1(sender As Object, e As EventArgs) Handles btn_Anuluj.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

        Me.Hide()

        ' Setting Checked here raises CheckedChanged whenever a value actually changes, so the
        ' main form's button text and enabled controls follow the restored selection too.
        ChB_1.Checked = ChB_1_checked
        ChB_1O.Checked = ChB_1O_checked
        ChB_A.Checked = ChB_A_checked
        ChB_1A.Checked = ChB_1A_checked
        ChB_AO.Checked = ChB_AO_checked
        ChB_O.Checked = ChB_O_checked
        ChB_1AO.Checked = ChB_1AO_checked

        ' Writes the flags again from the restored boxes, using the same sequence and the same
        ' last-checked-wins rule as OK. If someone unchecked a box and then cancelled, the flags
        ' still match the load-time state.
        If ChB_1.Checked Then
            SettingsExporter.IsDuplexPrint = False
            SettingsExporter.IsCollated = True
            SettingsExporter.IsLandscape = False
        End If
        If ChB_1O.Checked Then
            SettingsExporter.IsDuplexPrint = False
            SettingsExporter.IsCollated = True
            SettingsExporter.IsLandscape = True
        End If

        If ChB_1A.Checked Then
            SettingsExporter.IsDuplexPrint = True
            SettingsExporter.IsCollated = True
            SettingsExporter.IsLandscape = False
        End If

        If ChB_A.Checked Then
            SettingsExporter.IsDuplexPrint = True
            SettingsExporter.IsCollated = False
            SettingsExporter.IsLandscape = False
        End If

        If ChB_AO.Checked Then
            SettingsExporter.IsDuplexPrint = True
            SettingsExporter.IsCollated = False
            SettingsExporter.IsLandscape = True
        End If

        If ChB_1AO.Checked Then
            SettingsExporter.IsDuplexPrint = True
            SettingsExporter.IsCollated = True
            SettingsExporter.IsLandscape = True
        End If

        If ChB_O.Checked Then
            SettingsExporter.IsDuplexPrint = False
            SettingsExporter.IsCollated = False
            SettingsExporter.IsLandscape = True
        End If

        Me.Close()
    End Sub
#End Region

    ''' <summary>
    ''' Each CheckedChanged handler acts only when its box becomes checked, and does nothing when it
    ''' is cleared. The button label is a resource string, a line break, the box's text in upper
    ''' case, and a trailing line break.
    ''' </summary>
    Private Sub ChB_1_CheckedChanged(sender As Object, e As EventArgs) Handles ChB_1.CheckedChanged
        If ChB_1.Checked Then
            Form_Glowna.ButtonX_LaczeniePlikow.Text = My.Resources.ResourceStrings.txtLaczenie_plikow_wynikowych & vbCrLf & UCase(ChB_1.Text) & vbCrLf
            Form_Glowna.Tlp_GenerujPlikiPogladowe.Enabled = False
            Form_Glowna.sb_PrzetworzPloterownica.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' The four handlers that turn the preview panel on (ChB_1O, ChB_AO, ChB_O and ChB_1AO) belong
    ''' to exactly the boxes for which OK sets IsLandscape to True. The other three turn both
    ''' controls off.
    ''' </summary>
    Private Sub ChB_1O_CheckedChanged(sender As Object, e As EventArgs) Handles ChB_1O.CheckedChanged
        If ChB_1O.Checked Then
            Form_Glowna.ButtonX_LaczeniePlikow.Text = My.Resources.ResourceStrings.txtLaczenie_plikow_wynikowych & vbCrLf & UCase(ChB_1O.Text) & vbCrLf
            Form_Glowna.Tlp_GenerujPlikiPogladowe.Enabled = True
            ' The plotter button is turned on only when the active source tab is "WinExe".
            ' Otherwise it is left as it was, not turned off, so it can stay disabled from an
            ' earlier choice.
            If SettingsExporter.ActiveSourceTab = "WinExe" Then
                Form_Glowna.sb_PrzetworzPloterownica.Enabled = True
            End If
        End If
    End Sub
    Private Sub ChB_A_CheckedChanged(sender As Object, e As EventArgs) Handles ChB_A.CheckedChanged
        If ChB_A.Checked Then
            Form_Glowna.ButtonX_LaczeniePlikow.Text = My.Resources.ResourceStrings.txtLaczenie_plikow_wynikowych & vbCrLf & UCase(ChB_A.Text) & vbCrLf
            Form_Glowna.Tlp_GenerujPlikiPogladowe.Enabled = False
            Form_Glowna.sb_PrzetworzPloterownica.Enabled = False
        End If
    End Sub
    Private Sub ChB_AO_CheckedChanged(sender As Object, e As EventArgs) Handles ChB_AO.CheckedChanged
        If ChB_AO.Checked Then
            Form_Glowna.ButtonX_LaczeniePlikow.Text = My.Resources.ResourceStrings.txtLaczenie_plikow_wynikowych & vbCrLf & UCase(ChB_AO.Text) & vbCrLf
            Form_Glowna.Tlp_GenerujPlikiPogladowe.Enabled = True
            If SettingsExporter.ActiveSourceTab = "WinExe" Then
                Form_Glowna.sb_PrzetworzPloterownica.Enabled = True
            End If
        End If
    End Sub
    Private Sub ChB_1A_CheckedChanged(sender As Object, e As EventArgs) Handles ChB_1A.CheckedChanged
        If ChB_1A.Checked Then
            Form_Glowna.ButtonX_LaczeniePlikow.Text = My.Resources.ResourceStrings.txtLaczenie_plikow_wynikowych & vbCrLf & UCase(ChB_1A.Text) & vbCrLf
            Form_Glowna.Tlp_GenerujPlikiPogladowe.Enabled = False
            Form_Glowna.sb_PrzetworzPloterownica.Enabled = False
        End If
    End Sub
    Private Sub ChB_O_CheckedChanged(sender As Object, e As EventArgs) Handles ChB_O.CheckedChanged
        If ChB_O.Checked Then
            Form_Glowna.ButtonX_LaczeniePlikow.Text = My.Resources.ResourceStrings.txtLaczenie_plikow_wynikowych & vbCrLf & UCase(ChB_O.Text) & vbCrLf
            Form_Glowna.Tlp_GenerujPlikiPogladowe.Enabled = True
            If SettingsExporter.ActiveSourceTab = "WinExe" Then
                Form_Glowna.sb_PrzetworzPloterownica.Enabled = True
            End If
        End If
    End Sub

    Private Sub ChB_1AO_CheckedChanged(sender As Object, e As EventArgs) Handles ChB_1AO.CheckedChanged
        If ChB_1AO.Checked Then
            Form_Glowna.ButtonX_LaczeniePlikow.Text = My.Resources.ResourceStrings.txtLaczenie_plikow_wynikowych & vbCrLf & UCase(ChB_1AO.Text) & vbCrLf
            Form_Glowna.Tlp_GenerujPlikiPogladowe.Enabled = True
            If SettingsExporter.ActiveSourceTab = "WinExe" Then
                Form_Glowna.sb_PrzetworzPloterownica.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Although it is named for VisibleChanged, this handler is attached to Shown. It makes the
    ''' form opaque again only after it has been loaded, placed and coloured.
    ''' </summary>
    Private Sub LaczeniePlikow_VisibleChanged(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Opacity = 100
    End Sub

End Class
End Namespace
