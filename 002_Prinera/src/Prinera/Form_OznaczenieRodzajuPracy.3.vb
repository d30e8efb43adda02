Imports DevComponents.DotNetBar

Namespace Prinera
Partial Public Class Form_OznaczenieRodzajuPracy
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Makes the blue keypad behave like radio buttons: the clicked key is checked and the other 35
    ''' are cleared. Keys are matched by control name through late-bound d.name.
    ''' </summary>
    Private Sub SyncBlueKeyChecks(d As Object, e As EventArgs) Handles BAN.Click, BBN.Click, BCN.Click, BDN.Click, BEN.Click, BJN.Click, BIN.Click, BHN.Click, BGN.Click, BFN.Click, BON.Click, BNN.Click, BMN.Click, BLN.Click, BKN.Click, BTN.Click, BSN.Click, BRN.Click, BQN.Click, BPN.Click, BYN.Click, BXN.Click, BWN.Click, BVN.Click, BUN.Click, B4N.Click, B3N.Click, B2N.Click, B1N.Click, BZN.Click, B9N.Click, B8N.Click, B7N.Click, B6N.Click, B5N.Click, B0N.Click
        For i As Integer = 1 To 36
            If d.name.ToString = Tabela_klawiszy_Niebieskie_nazwy(i).ToString Then
                Tabela_klawiszy_Niebieskie(i).Checked = True
            Else
                Tabela_klawiszy_Niebieskie(i).Checked = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same single-selection rule for the orange keypad.
    ''' </summary>
    Private Sub SyncOrangeKeyChecks(d As Object, e As EventArgs) Handles BAO.Click, BBO.Click, BCO.Click, BDO.Click, BEO.Click, BFO.Click, BGO.Click, BHO.Click, BIO.Click, BJO.Click, BKO.Click, BLO.Click, BMO.Click, BNO.Click, BOO.Click, BPO.Click, BQO.Click, BRO.Click, BSO.Click, BTO.Click, BUO.Click, BVO.Click, BWO.Click, BXO.Click, BYO.Click, BZO.Click, B1O.Click, B2O.Click, B3O.Click, B4O.Click, B5O.Click, B6O.Click, B7O.Click, B8O.Click, B9O.Click, B0O.Click
        For i As Integer = 1 To 36
            If d.name.ToString = Tabela_klawiszy_Orange_nazwy(i).ToString Then
                Tabela_klawiszy_Orange(i).Checked = True
            Else
                Tabela_klawiszy_Orange(i).Checked = False
            End If
        Next
    End Sub

    Private Sub OnCancelClick(d As Object, e As EventArgs) Handles ButtonX_Anuluj.Click
        Me.Close()
    End Sub

    Private Sub OnSaveClick(d As Object, e As EventArgs) Handles btn_OK.Click
        ' If no key in a keypad is checked, that setting keeps its previous value. CChar keeps
        ' only the first character of the key text.
        For i As Integer = 1 To 36
            If Tabela_klawiszy_Orange(i).Checked Then
                My.Settings.Oznaczenie_Zestawu_1 = CChar(Tabela_klawiszy_Orange(i).Text)
            End If
            If Tabela_klawiszy_Niebieskie(i).Checked Then
                My.Settings.Oznaczenie_Zestawu_2 = CChar(Tabela_klawiszy_Niebieskie(i).Text)
            End If
        Next
        My.Settings.Save()
        ' The orange choice shows as the on text and the blue choice as the off text.
        Form_Glowna.ButtonX_CO.OnText = CStr(My.Settings.Oznaczenie_Zestawu_1)
        Form_Glowna.ButtonX_CO.OffText = CStr(My.Settings.Oznaczenie_Zestawu_2)

        Me.Close()
    End Sub

    Private Sub ShowFormOpaque(ByVal d As System.Object, ByVal e As System.EventArgs)
        ' Opacity runs from 0 to 1, and Windows Forms clamps 100.0 to fully opaque.
        Me.Opacity = 100.0
    End Sub
End Class
End Namespace
