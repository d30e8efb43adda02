Namespace Prinera
Public Class Form_OProgramie

#Region "Form Procedures"
    Private Sub Form_OProgramie_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Kept invisible while the fields load; the Shown handler makes the form visible again.
        Me.Opacity = 0
        Label1.Text = My.Resources.ResourceStrings.txtLicencja & ", " & My.Application.Info.Version.ToString & "."
        LabelX1.Text = "vendor-site.example"
        Try
            ' A missing file leaves the text box unchanged, and load errors are swallowed so the
            ' dialog still opens.
            If System.IO.File.Exists(Application.StartupPath & "\license.rtf") Then
                RichTextBox1.LoadFile(Application.StartupPath & "\license.rtf", RichTextBoxStreamType.RichText)
            End If
        Catch ex As Exception

        End Try

        Label_Copyright.Text = "© " & My.Application.Info.Copyright

        ' An empty licensee name hides the label.
        If Infralution.Licensing.Forms.EvaluationMonitor.Lic_User <> "" Then
            Label_user.Text = My.Resources.ResourceStrings.txtLicencjobiorca & ": " & Infralution.Licensing.Forms.EvaluationMonitor.Lic_User
            Me.Label_user.Visible = True
        Else
            Me.Label_user.Visible = False
        End If

        ' Starts keyboard focus on the OK button.
        btn_OK.Select()
    End Sub
#End Region

#Region " Button Action Procedures"
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        Me.Close()
    End Sub

    Private Sub LabelX1_Click(sender As Object, e As EventArgs) Handles LabelX1.Click
        ' The link target comes from the label text, so editing that text changes the address.
        Process.Start("http://" + LabelX1.Text)
    End Sub


#End Region

    Private Sub Form_OProgramie_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Me.Opacity = 100
    End Sub
End Class
End Namespace
