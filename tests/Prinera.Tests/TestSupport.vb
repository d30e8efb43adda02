' WinForms state (Application.OpenForms, Global.My.Forms, SettingsExporter.BasePath) is shared: tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the program's modal messages while a test runs: each DialogForm or message box that
''' opens is closed with its first button (a message box with the given result; a file or colour
''' dialog with its accept button, taking what it shows), and its text is kept.
''' </summary>
Friend NotInheritable Class ModalAnswerer
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)

    Private ReadOnly Result As DialogResult

    Public Sub New(Optional result As DialogResult = DialogResult.OK)
        Me.Result = result
        AddHandler Application.Idle, AddressOf Answer
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms
            If f.Modal AndAlso f.Visible Then
                Dim dialog = TryCast(f, Prinera.DialogForm)
                Dim boxText = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Messages.Add(If(dialog IsNot Nothing, dialog.LabelX_komunikat.Text, If(boxText IsNot Nothing, CStr(boxText.GetValue(f)), f.Text)))
                If f.GetType().DeclaringType Is GetType(CommonDialog) AndAlso f.AcceptButton IsNot Nothing Then
                    f.AcceptButton.PerformClick()
                Else
                    f.DialogResult = If(dialog IsNot Nothing, DialogResult.OK, Result)
                End If
                Exit For
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler Application.Idle, AddressOf Answer
    End Sub

End Class
