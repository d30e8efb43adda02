Namespace Prinera
''' <summary>Handlers of plotter-tool controls that no source method holds, written from their names and the callers of PrzetworzPlik.</summary>
Partial Public Class Dodatkowe_Ploterownica

    ''' <summary>Runs the opened file through PrzetworzPlik, as Form_PasekWykonaj does after imposition.</summary>
    Private Sub ButtonX_Wykonaj_Click(sender As Object, e As EventArgs) Handles ButtonX_Wykonaj.Click
        Me.Cursor = Cursors.WaitCursor
        PrzetworzPlik(_currentFilePath)
    End Sub

End Class
End Namespace
