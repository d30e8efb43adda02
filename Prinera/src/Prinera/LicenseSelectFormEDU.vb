' Collects a license server address and port, prefilled from saved settings, and asks the
' application to activate a floating license with them. The form loads transparent, takes the
' shared color scheme and turns opaque once shown; cancel just closes it, while ButtonX1 first
' refreshes the main form's license state.
Imports System.ComponentModel

Namespace Prinera
Public Class LicenseSelectFormEDU

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        With My.Settings
            serverAddressText.Text = .LicenseServerAddress
            ' A saved port outside the up-down's Minimum to Maximum range makes this assignment
            ' throw.
            serverPortUpDown.Value = .LicenseServerPort
        End With
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)

    End Sub
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)
    End Sub

    Private Sub licenseSelectFormEDU_ContextMenuStripChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub


    Private Sub LicenseSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Stays invisible until the Shown handler restores opacity, so the color scheme is applied
        ' before the form appears.
        Me.Opacity = 0.00

        SettingsExport.SettingsExporter.ApplyColorScheme(Me)

    End Sub

    Private Sub cancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles formCancelButton.Click

        Me.Close()
    End Sub


    Private Sub okButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles okButton.Click

        ' Trimming only rejects blank or whitespace-only input; the untrimmed text is what gets
        ' passed on.
        If (serverAddressText.Text.Trim.Length = 0) Then
            MessageBox.Show(My.Resources.Resources.NullServerAddressMsg, My.Resources.Resources.LicenseErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Cursor = Cursors.WaitCursor

        ' CInt rounds the decimal up-down value to an integer, and the form stays open afterwards.
        My.Application.ActivateFloatingLicense(serverAddressText.Text, CInt(serverPortUpDown.Value))

        Cursor = Cursors.Default

    End Sub

    Private Sub formCancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Forms.Form_Glowna.UpdateLicense()
        Me.Close()
    End Sub

    Private Sub LicenseSelectFormEDU_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Opacity = 1.0
    End Sub

    Private Sub ButtonX1_Click(sender As Object, e As EventArgs) Handles ButtonX1.Click
        ' The main form's license state is refreshed before this dialog closes.
        My.Forms.Form_Glowna.UpdateLicense()
        Me.Close()
    End Sub
End Class
End Namespace
