' Validates a paper name, two dimensions and the digital and offset print switches, then either
' edits the selected row or appends a new row in the paper-size grid on Form_Opcje. The caller
' must set the public field tryb_papiery before OK is pressed, because it picks the branch.
' Validation runs in order and stops at the first failed check. Each failure shows a message,
' focuses a control and leaves the dialog open.
Imports DevComponents.DotNetBar
Imports SettingsExport


Namespace Prinera
Public Class Form_DodajPapier


    ''' <summary>
    ''' Compared against the exact literals "modyfikuj papier" and "dodaj papier". Any other value
    ''' skips both branches, so OK only closes the dialog.
    ''' </summary>
    Public tryb_papiery As String



    Private Sub Form_DodajPapier_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Kept invisible while the colour scheme is applied. The Shown handler then makes it
        ' visible.
        Me.Opacity = 0
        SettingsExporter.ApplyColorScheme(Me)
    End Sub

    Private Sub Form_DodajPapier_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.Opacity = 100
        TB_Nazwa.Focus()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Digital paper is rejected only when both sides are under 100. For example, 90 x 150
        ' passes.
        If SB_DrukCyfrowy.Value = True And II_WymiarDluzszy.Value < 100 And II_WymiarKrotszy.Value < 100 Then
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPapier_C_ObaRozmiaryNa0, My.Resources.ResourceStrings.txtKomunikat, "OK", "", "", "?"c, False)
            SB_DrukOffsetowy.Focus()
            Exit Sub
        End If

        ' Offset paper needs each side to be at least 200. For example, 250 x 150 fails on the
        ' shorter side. If both switches are on, both size rules apply.
        If SB_DrukOffsetowy.Value = True And (II_WymiarDluzszy.Value < 200 Or II_WymiarKrotszy.Value < 200) Then
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPapier_O_NiedozwolonyRozmiar0, My.Resources.ResourceStrings.txtKomunikat, "OK", "", "", "?"c, False)
            SB_DrukOffsetowy.Focus()
            Exit Sub
        End If


        ' Semicolons are removed from the text box itself, so the stored name never contains one.
        ' A name made only of semicolons becomes empty and is rejected by the next check.
        TB_Nazwa.Text = TB_Nazwa.Text.Replace(";", "")

        If TB_Nazwa.Text = "" Then
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPodaj_nazwe_papieru, My.Resources.ResourceStrings.txtKomunikat, "OK", "", "", "?"c, False)
            TB_Nazwa.Focus()
            Exit Sub
        End If
        If SB_DrukCyfrowy.Value = False And SB_DrukOffsetowy.Value = False Then
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPapier_C_czy_O, My.Resources.ResourceStrings.txtKomunikat, "OK", "", "", "?"c, False)
            SB_DrukOffsetowy.Focus()
            Exit Sub
        End If


        ' The duplicate search skips the row being edited. Saving a paper under its own unchanged
        ' name therefore passes.
        If tryb_papiery = "modyfikuj papier" Then

            Dim i As Integer = 0


            For i = 0 To Form_Opcje.DGWX_RozmiaryPapierow.RowCount - 1

                If Form_Opcje.DGWX_RozmiaryPapierow(0, i).Value = TB_Nazwa.Text And Not i = Form_Opcje.DGWX_RozmiaryPapierow.CurrentCell.RowIndex Then
                    SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPapier_istnieje, My.Resources.ResourceStrings.txtKomunikat, "OK", "", "", "!"c, False)

                    TB_Nazwa.Focus()
                    Exit Sub
                End If


            Next

            ' Columns 0 to 4 hold the name, longer side, shorter side, offset flag and digital
            ' flag. The add branch writes them in the same order.
            Form_Opcje.DGWX_RozmiaryPapierow(0, Form_Opcje.DGWX_RozmiaryPapierow.CurrentCell.RowIndex).Value = TB_Nazwa.Text
            Form_Opcje.DGWX_RozmiaryPapierow(1, Form_Opcje.DGWX_RozmiaryPapierow.CurrentCell.RowIndex).Value = II_WymiarDluzszy.Value
            Form_Opcje.DGWX_RozmiaryPapierow(2, Form_Opcje.DGWX_RozmiaryPapierow.CurrentCell.RowIndex).Value = II_WymiarKrotszy.Value
            Form_Opcje.DGWX_RozmiaryPapierow(3, Form_Opcje.DGWX_RozmiaryPapierow.CurrentCell.RowIndex).Value = SB_DrukOffsetowy.Value
            Form_Opcje.DGWX_RozmiaryPapierow(4, Form_Opcje.DGWX_RozmiaryPapierow.CurrentCell.RowIndex).Value = SB_DrukCyfrowy.Value

        End If

        If tryb_papiery = "dodaj papier" Then


            Dim i As Integer = 0


            For i = 0 To Form_Opcje.DGWX_RozmiaryPapierow.RowCount - 1

                If Form_Opcje.DGWX_RozmiaryPapierow(0, i).Value = TB_Nazwa.Text Then
                    SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPapier_istnieje, My.Resources.ResourceStrings.txtKomunikat, "OK", "", "", "!"c, False)

                    TB_Nazwa.Focus()
                    Exit Sub
                End If


            Next


            ' The new row is appended last, so Rows.Count - 1 addresses it. It is then selected.
            Form_Opcje.DGWX_RozmiaryPapierow.Rows.Add()

            Form_Opcje.DGWX_RozmiaryPapierow(0, Form_Opcje.DGWX_RozmiaryPapierow.Rows.Count - 1).Value = TB_Nazwa.Text
            Form_Opcje.DGWX_RozmiaryPapierow(1, Form_Opcje.DGWX_RozmiaryPapierow.Rows.Count - 1).Value = II_WymiarDluzszy.Value
            Form_Opcje.DGWX_RozmiaryPapierow(2, Form_Opcje.DGWX_RozmiaryPapierow.Rows.Count - 1).Value = II_WymiarKrotszy.Value
            Form_Opcje.DGWX_RozmiaryPapierow(3, Form_Opcje.DGWX_RozmiaryPapierow.Rows.Count - 1).Value = SB_DrukOffsetowy.Value
            Form_Opcje.DGWX_RozmiaryPapierow(4, Form_Opcje.DGWX_RozmiaryPapierow.Rows.Count - 1).Value = SB_DrukCyfrowy.Value
            Form_Opcje.DGWX_RozmiaryPapierow.Rows(Form_Opcje.DGWX_RozmiaryPapierow.Rows.Count - 1).Selected = True

        End If

        ' Reached only after every check has passed.
        Me.Close()

    End Sub

End Class
End Namespace
