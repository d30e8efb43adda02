' Keeps the third expandable panel exclusive and styled. Expanding it collapses the first and
' second panels, bolds its title, and paints its body with the OnBackColor of
' Form_Glowna.SB_PytajONazwe2. Collapsing it restores a regular title and copies the title's
' background colours back to the body. While this form is open,
' SettingsExport.SettingsExporter.DecorationsEnabled stays False, from Shown until Closing.
Namespace Prinera
Partial Public Class Dodatkowe_Spadododawacz_OK
    Inherits DevComponents.DotNetBar.Office2007Form

    Private Sub OnPanelExpandedChanged(sender As Object, e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ThirdExpandablePanel.ExpandedChanged

        If ThirdExpandablePanel.Expanded = True Then

            FirstExpandablePanel.Expanded = False
            SecondExpandablePanel.Expanded = False

        End If

        If ThirdExpandablePanel.Expanded = True Then
            ThirdExpandablePanel.TitleStyle.Font = New Font("Roboto", 9, FontStyle.Bold)
        Else
            ThirdExpandablePanel.TitleStyle.Font = New Font("Roboto", 9, FontStyle.Regular)
        End If

        If ThirdExpandablePanel.Expanded = True Then

            ThirdExpandablePanel.Style.BackColor1.Color = Form_Glowna.SB_PytajONazwe2.OnBackColor

            ThirdExpandablePanel.Style.BackColor2.Color = Form_Glowna.SB_PytajONazwe2.OnBackColor

        Else
            ' Copying the title's own gradient colours makes the collapsed body match its header.
            ThirdExpandablePanel.Style.BackColor1.Color = ThirdExpandablePanel.TitleStyle.BackColor1.Color
            ThirdExpandablePanel.Style.BackColor2.Color = ThirdExpandablePanel.TitleStyle.BackColor2.Color

        End If

    End Sub

    Private Sub HandleFormShown(sender As Object, e As System.EventArgs) Handles Me.Shown

        Me.Opacity = 100

        SettingsExport.SettingsExporter.DecorationsEnabled = False

    End Sub

    Private Sub HandleFormClosing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Pairs with the Shown handler, so decorations are off only while this form is on screen.
        SettingsExport.SettingsExporter.DecorationsEnabled = True

    End Sub

End Class
End Namespace
