Namespace Prinera
''' <summary>Handlers of correction-dialog controls that no source method holds, written from their names and the correction methods.</summary>
Partial Public Class Form_Koryguj

    ''' <summary>Applies the correction to the rows of the current row's size: the whole table, its file alone
    ''' (sb_ZakresPlik), or the file's odd or even pages; closes with OK when the correction went through.</summary>
    Private Sub ButtonX_Koryguj_Click(sender As Object, e As EventArgs) Handles ButtonX_Koryguj.Click
        Dim r As Integer = Form_Glowna.tabela.CurrentRow.Index
        plik_korekta = Form_Glowna.tabela.Item(6, r).Value
        szer_korekta = Form_Glowna.tabela.Item(7, r).Value
        wys_korekta = Form_Glowna.tabela.Item(8, r).Value
        pominiete = ""
        mozna_zamknac = True
        If rb_WszystkieStrony.Checked Then
            If sb_ZakresPlik.Value Then ApplyCorrectionToFile() Else ApplyCorrectionToTable()
        Else
            ZastosujWszystkoParzyste()
            ApplyEvenPageCorrections()
        End If
        If mozna_zamknac Then Me.DialogResult = DialogResult.OK
    End Sub

End Class
End Namespace
