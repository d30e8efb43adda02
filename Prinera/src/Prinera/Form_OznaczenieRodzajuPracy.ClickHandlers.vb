' Lets the user pick one key from a blue set and one from an orange set of 36 buttons each, then
' stores both picks. Each click handler makes its own set behave like a radio group by matching
' the clicked control's name against a parallel table of names and checking only the matching
' entry. OK reads the checked entries back from those same tables, persists them to the
' application settings and copies them onto the main form's ButtonX_CO, while Cancel closes
' without saving.
Imports DevComponents.DotNetBar

Namespace Prinera
Partial Public Class Form_OznaczenieRodzajuPracy
    Inherits DevComponents.DotNetBar.Office2007Form

    Private Sub SyncBlueKeyChecks(d As Object, e As EventArgs) Handles WorkTypeButton1.Click, WorkTypeButton2.Click, WorkTypeButton3.Click, WorkTypeButton4.Click, WorkTypeButton5.Click, WorkTypeButton6.Click, WorkTypeButton7.Click, WorkTypeButton8.Click, WorkTypeButton9.Click, WorkTypeButton10.Click, WorkTypeButton11.Click, WorkTypeButton12.Click, WorkTypeButton13.Click, WorkTypeButton14.Click, WorkTypeButton15.Click, WorkTypeButton16.Click, WorkTypeButton17.Click, WorkTypeButton18.Click, WorkTypeButton19.Click, WorkTypeButton20.Click, WorkTypeButton21.Click, WorkTypeButton22.Click, WorkTypeButton23.Click, WorkTypeButton24.Click, WorkTypeButton25.Click, WorkTypeButton26.Click, WorkTypeButton27.Click, WorkTypeButton28.Click, WorkTypeButton29.Click, WorkTypeButton30.Click, WorkTypeButton31.Click, WorkTypeButton32.Click, WorkTypeButton33.Click, WorkTypeButton34.Click, WorkTypeButton35.Click, WorkTypeButton36.Click
        ' The tables are indexed from 1 to 36, so each needs at least 37 slots. The sender's Name
        ' is read late-bound and compared as text, so a sender whose name matches no entry leaves
        ' every blue key unchecked.
        For i As Integer = 1 To 36
            If d.name.ToString = Tabela_klawiszy_Niebieskie_nazwy(i).ToString Then
                Tabela_klawiszy_Niebieskie(i).Checked = True
            Else
                Tabela_klawiszy_Niebieskie(i).Checked = False
            End If
        Next
    End Sub

    Private Sub SyncOrangeKeyChecks(d As Object, e As EventArgs) Handles ChoiceButton01.Click, ChoiceButton02.Click, ChoiceButton03.Click, ChoiceButton04.Click, ChoiceButton05.Click, ChoiceButton06.Click, ChoiceButton07.Click, ChoiceButton08.Click, ChoiceButton09.Click, ChoiceButton10.Click, ChoiceButton11.Click, ChoiceButton12.Click, ChoiceButton13.Click, ChoiceButton14.Click, ChoiceButton15.Click, ChoiceButton16.Click, ChoiceButton17.Click, ChoiceButton18.Click, ChoiceButton19.Click, ChoiceButton20.Click, ChoiceButton21.Click, ChoiceButton22.Click, ChoiceButton23.Click, ChoiceButton24.Click, ChoiceButton25.Click, ChoiceButton26.Click, ChoiceButton27.Click, ChoiceButton28.Click, ChoiceButton29.Click, ChoiceButton30.Click, ChoiceButton31.Click, ChoiceButton32.Click, ChoiceButton33.Click, ChoiceButton34.Click, ChoiceButton35.Click, ChoiceButton36.Click
        ' Same name-matching scheme as the blue set, applied to the orange tables.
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
        ' If no key in a set is checked, that setting keeps its previous value. If several are
        ' checked, the one with the highest index wins.
        For i As Integer = 1 To 36
            If Tabela_klawiszy_Orange(i).Checked Then
                ' CChar keeps only the first character of the button text.
                My.Settings.Oznaczenie_Zestawu_1 = CChar(Tabela_klawiszy_Orange(i).Text)
            End If
            If Tabela_klawiszy_Niebieskie(i).Checked Then
                My.Settings.Oznaczenie_Zestawu_2 = CChar(Tabela_klawiszy_Niebieskie(i).Text)
            End If
        Next
        ' Saving first means the values written to the main form below are the persisted ones.
        My.Settings.Save()
        Form_Glowna.ButtonX_CO.OnText = CStr(My.Settings.Oznaczenie_Zestawu_1)
        Form_Glowna.ButtonX_CO.OffText = CStr(My.Settings.Oznaczenie_Zestawu_2)

        Me.Close()
    End Sub

    Private Sub ShowFormOpaque(ByVal d As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Makes the form fully opaque once it has been shown.
        Me.Opacity = 100.0
    End Sub
End Class
End Namespace
