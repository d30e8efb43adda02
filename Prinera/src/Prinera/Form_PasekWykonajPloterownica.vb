Namespace Prinera
Public Class Form_PasekWykonajPloterownica

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Zapezpiecznie przy Zamknieciu Forma9a
    ''' </summary>
    Private Sub PasekWykonaj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            ' KeyPreview lets the form catch Escape first.
            Case Keys.Escape
                Me.Close()
        End Select

    End Sub


    ''' <summary>
    ''' Zabepieczenie przy zamknieciu Formu0260
    ''' </summary>
    Private Sub PasekWykonaj_full_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        Me.ProgressBarPlikow.Visible = False
        Me.LabelX1.Visible = False

    End Sub

    Private Sub PasekWykonaj_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Hide()

        'przywracam stara lokalizacj9 okienka dodatkowego
        If Dodatkowe_Ploterownica.Visible Then
            Me.Size = Dodatkowe_Ploterownica.Size
            Me.Location = Dodatkowe_Ploterownica.Location
        End If
        If Dodatkowe_Oczkowator2.Visible Then
            Me.Size = Dodatkowe_Oczkowator2.Size
            Me.Location = Dodatkowe_Oczkowator2.Location
        End If
        ' When several helpers are visible, the last match wins, so the renumbering window's
        ' bounds apply.
        If Dodatkowe_Renumerator.Visible Then
            Me.Size = Dodatkowe_Renumerator.Size
            Me.Location = Dodatkowe_Renumerator.Location
        End If


        Me.Refresh()

        Me.ProgressBarPlikow.Visible = True
        Me.LabelX1.Visible = True


        Me.Show()

    End Sub

    ''' <summary>
    ''' Pumps the message queue on each text update so the overlay repaints during a long UI-thread
    ''' run; Escape can then close the form mid-run.
    ''' </summary>
    Private Sub ProgressBarPlikow_TextChanged(sender As Object, e As EventArgs) Handles ProgressBarPlikow.TextChanged
        Application.DoEvents()
    End Sub
End Class
End Namespace
