' On load, the form indexes two groups of 36 toggle buttons into position tables and clears every
' button. It then checks the buttons whose position matches each of two stored settings: the first
' group follows setting Oznaczenie_Zestawu_2 and the second follows setting Oznaczenie_Zestawu_1.
' Both groups use the same 36 string-table keys in the same order, so position k means the same
' value in either group. The tables are filled before the clearing loop and the restore checks
' because the loop reaches the buttons only through the tables.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid

Namespace Prinera
Partial Public Class Form_OznaczenieRodzajuPracy
    Inherits Office2007Form

    ''' <summary>
    ''' Runs once per Load event of the form; the sender d and the event args e are not read. It
    ''' fills four parallel 1-based tables, applies the colour scheme, unchecks all 72 buttons, and
    ''' then re-checks the buttons matching the two saved settings. Each table must accept indices 1
    ''' through 36, or the first assignment past its bound throws IndexOutOfRangeException and the
    ''' rest of the method does not run.
    ''' </summary>
    Private Sub InitializeKeyBindings(ByVal d As Object, ByVal e As EventArgs) Handles Me.Load
        ' The form becomes fully transparent as loading starts; nothing later in this method
        ' raises the opacity again.
        Me.Opacity = (0.0)
        ' Position 0 of every table stays unassigned: the tables are used from index 1, and the
        ' clearing loop below also starts at 1.
        Tabela_klawiszy_Niebieskie(1) = WorkTypeButton1
        Tabela_klawiszy_Niebieskie(2) = WorkTypeButton2
        Tabela_klawiszy_Niebieskie(3) = WorkTypeButton3
        Tabela_klawiszy_Niebieskie(4) = WorkTypeButton4
        Tabela_klawiszy_Niebieskie(5) = WorkTypeButton5
        ' Positions 1 to 5 follow button numbers 1 to 5 directly, but from position 6 on, each
        ' block of five runs backwards. Positions 6 to 10 hold WorkTypeButton10 down to
        ' WorkTypeButton6, so position 7 is WorkTypeButton9, not WorkTypeButton7.
        Tabela_klawiszy_Niebieskie(6) = WorkTypeButton10
        Tabela_klawiszy_Niebieskie(7) = WorkTypeButton9
        Tabela_klawiszy_Niebieskie(8) = WorkTypeButton8
        Tabela_klawiszy_Niebieskie(9) = WorkTypeButton7
        Tabela_klawiszy_Niebieskie(10) = WorkTypeButton6
        ' Same backwards block of five: positions 11 to 15 hold WorkTypeButton15 down to
        ' WorkTypeButton11, so position 13 maps to WorkTypeButton13 and position 11 maps to
        ' WorkTypeButton15.
        Tabela_klawiszy_Niebieskie(11) = WorkTypeButton15
        Tabela_klawiszy_Niebieskie(12) = WorkTypeButton14
        Tabela_klawiszy_Niebieskie(13) = WorkTypeButton13
        Tabela_klawiszy_Niebieskie(14) = WorkTypeButton12
        Tabela_klawiszy_Niebieskie(15) = WorkTypeButton11
        Tabela_klawiszy_Niebieskie(16) = WorkTypeButton20
        Tabela_klawiszy_Niebieskie(17) = WorkTypeButton19
        Tabela_klawiszy_Niebieskie(18) = WorkTypeButton18
        Tabela_klawiszy_Niebieskie(19) = WorkTypeButton17
        Tabela_klawiszy_Niebieskie(20) = WorkTypeButton16
        Tabela_klawiszy_Niebieskie(21) = WorkTypeButton25
        Tabela_klawiszy_Niebieskie(22) = WorkTypeButton24
        Tabela_klawiszy_Niebieskie(23) = WorkTypeButton23
        Tabela_klawiszy_Niebieskie(24) = WorkTypeButton22
        Tabela_klawiszy_Niebieskie(25) = WorkTypeButton21
        ' Positions 26 to 30 hold WorkTypeButton30 down to WorkTypeButton26, following the same
        ' pattern. For any position p from 6 to 35, the button number is 5 * ((p - 1) \ 5) + 5 -
        ' ((p - 1) Mod 5); for example, p = 27 gives 25 + 5 - 1 = 29.
        Tabela_klawiszy_Niebieskie(26) = WorkTypeButton30
        Tabela_klawiszy_Niebieskie(27) = WorkTypeButton29
        Tabela_klawiszy_Niebieskie(28) = WorkTypeButton28
        Tabela_klawiszy_Niebieskie(29) = WorkTypeButton27
        Tabela_klawiszy_Niebieskie(30) = WorkTypeButton26
        Tabela_klawiszy_Niebieskie(31) = WorkTypeButton35
        Tabela_klawiszy_Niebieskie(32) = WorkTypeButton34
        Tabela_klawiszy_Niebieskie(33) = WorkTypeButton33
        Tabela_klawiszy_Niebieskie(34) = WorkTypeButton32
        Tabela_klawiszy_Niebieskie(35) = WorkTypeButton31
        ' Position 36 falls outside the five-button blocks and maps straight to WorkTypeButton36.
        Tabela_klawiszy_Niebieskie(36) = WorkTypeButton36

        ' Unlike the first group, the second group maps position n straight to ChoiceButton n,
        ' with no reversed blocks. Position 7 is ChoiceButton07, while the first group's position
        ' 7 is WorkTypeButton9.
        Tabela_klawiszy_Orange(1) = ChoiceButton01
        Tabela_klawiszy_Orange(2) = ChoiceButton02
        Tabela_klawiszy_Orange(3) = ChoiceButton03
        Tabela_klawiszy_Orange(4) = ChoiceButton04
        Tabela_klawiszy_Orange(5) = ChoiceButton05
        Tabela_klawiszy_Orange(6) = ChoiceButton06
        Tabela_klawiszy_Orange(7) = ChoiceButton07
        Tabela_klawiszy_Orange(8) = ChoiceButton08
        Tabela_klawiszy_Orange(9) = ChoiceButton09
        Tabela_klawiszy_Orange(10) = ChoiceButton10
        Tabela_klawiszy_Orange(11) = ChoiceButton11
        Tabela_klawiszy_Orange(12) = ChoiceButton12
        Tabela_klawiszy_Orange(13) = ChoiceButton13
        Tabela_klawiszy_Orange(14) = ChoiceButton14
        Tabela_klawiszy_Orange(15) = ChoiceButton15
        Tabela_klawiszy_Orange(16) = ChoiceButton16
        Tabela_klawiszy_Orange(17) = ChoiceButton17
        Tabela_klawiszy_Orange(18) = ChoiceButton18
        Tabela_klawiszy_Orange(19) = ChoiceButton19
        Tabela_klawiszy_Orange(20) = ChoiceButton20
        Tabela_klawiszy_Orange(21) = ChoiceButton21
        Tabela_klawiszy_Orange(22) = ChoiceButton22
        Tabela_klawiszy_Orange(23) = ChoiceButton23
        Tabela_klawiszy_Orange(24) = ChoiceButton24
        Tabela_klawiszy_Orange(25) = ChoiceButton25
        Tabela_klawiszy_Orange(26) = ChoiceButton26
        Tabela_klawiszy_Orange(27) = ChoiceButton27
        Tabela_klawiszy_Orange(28) = ChoiceButton28
        Tabela_klawiszy_Orange(29) = ChoiceButton29
        Tabela_klawiszy_Orange(30) = ChoiceButton30
        Tabela_klawiszy_Orange(31) = ChoiceButton31
        Tabela_klawiszy_Orange(32) = ChoiceButton32
        Tabela_klawiszy_Orange(33) = ChoiceButton33
        Tabela_klawiszy_Orange(34) = ChoiceButton34
        Tabela_klawiszy_Orange(35) = ChoiceButton35
        ' After this line both button tables have 36 filled positions. The clearing loop below
        ' depends on every slot from 1 to 36 holding a button, because an empty slot would throw
        ' NullReferenceException when Checked is set.
        Tabela_klawiszy_Orange(36) = ChoiceButton36

        ' The name table copies each control's Name into the same position as its button. Code
        ' that has a position can therefore get both the control and its name, and a name can be
        ' found back to a position by searching the table.
        Tabela_klawiszy_Niebieskie_nazwy(1) = WorkTypeButton1.Name
        Tabela_klawiszy_Niebieskie_nazwy(2) = WorkTypeButton2.Name
        Tabela_klawiszy_Niebieskie_nazwy(3) = WorkTypeButton3.Name
        Tabela_klawiszy_Niebieskie_nazwy(4) = WorkTypeButton4.Name
        Tabela_klawiszy_Niebieskie_nazwy(5) = WorkTypeButton5.Name
        ' The reversed block order carries over here, so position 6 stores WorkTypeButton10's
        ' name, matching the first button table at position 6.
        Tabela_klawiszy_Niebieskie_nazwy(6) = WorkTypeButton10.Name
        Tabela_klawiszy_Niebieskie_nazwy(7) = WorkTypeButton9.Name
        Tabela_klawiszy_Niebieskie_nazwy(8) = WorkTypeButton8.Name
        Tabela_klawiszy_Niebieskie_nazwy(9) = WorkTypeButton7.Name
        Tabela_klawiszy_Niebieskie_nazwy(10) = WorkTypeButton6.Name
        Tabela_klawiszy_Niebieskie_nazwy(11) = WorkTypeButton15.Name
        Tabela_klawiszy_Niebieskie_nazwy(12) = WorkTypeButton14.Name
        Tabela_klawiszy_Niebieskie_nazwy(13) = WorkTypeButton13.Name
        Tabela_klawiszy_Niebieskie_nazwy(14) = WorkTypeButton12.Name
        Tabela_klawiszy_Niebieskie_nazwy(15) = WorkTypeButton11.Name
        Tabela_klawiszy_Niebieskie_nazwy(16) = WorkTypeButton20.Name
        Tabela_klawiszy_Niebieskie_nazwy(17) = WorkTypeButton19.Name
        Tabela_klawiszy_Niebieskie_nazwy(18) = WorkTypeButton18.Name
        Tabela_klawiszy_Niebieskie_nazwy(19) = WorkTypeButton17.Name
        Tabela_klawiszy_Niebieskie_nazwy(20) = WorkTypeButton16.Name
        Tabela_klawiszy_Niebieskie_nazwy(21) = WorkTypeButton25.Name
        Tabela_klawiszy_Niebieskie_nazwy(22) = WorkTypeButton24.Name
        Tabela_klawiszy_Niebieskie_nazwy(23) = WorkTypeButton23.Name
        Tabela_klawiszy_Niebieskie_nazwy(24) = WorkTypeButton22.Name
        Tabela_klawiszy_Niebieskie_nazwy(25) = WorkTypeButton21.Name
        Tabela_klawiszy_Niebieskie_nazwy(26) = WorkTypeButton30.Name
        Tabela_klawiszy_Niebieskie_nazwy(27) = WorkTypeButton29.Name
        Tabela_klawiszy_Niebieskie_nazwy(28) = WorkTypeButton28.Name
        Tabela_klawiszy_Niebieskie_nazwy(29) = WorkTypeButton27.Name
        Tabela_klawiszy_Niebieskie_nazwy(30) = WorkTypeButton26.Name
        Tabela_klawiszy_Niebieskie_nazwy(31) = WorkTypeButton35.Name
        Tabela_klawiszy_Niebieskie_nazwy(32) = WorkTypeButton34.Name
        Tabela_klawiszy_Niebieskie_nazwy(33) = WorkTypeButton33.Name
        Tabela_klawiszy_Niebieskie_nazwy(34) = WorkTypeButton32.Name
        Tabela_klawiszy_Niebieskie_nazwy(35) = WorkTypeButton31.Name
        ' The names are read once here, on load, so a later change to a button's Name is not
        ' reflected in the table.
        Tabela_klawiszy_Niebieskie_nazwy(36) = WorkTypeButton36.Name

        ' Names for the second group follow its direct order: position n holds ChoiceButton n's
        ' name.
        Tabela_klawiszy_Orange_nazwy(1) = ChoiceButton01.Name
        Tabela_klawiszy_Orange_nazwy(2) = ChoiceButton02.Name
        Tabela_klawiszy_Orange_nazwy(3) = ChoiceButton03.Name
        Tabela_klawiszy_Orange_nazwy(4) = ChoiceButton04.Name
        Tabela_klawiszy_Orange_nazwy(5) = ChoiceButton05.Name
        Tabela_klawiszy_Orange_nazwy(6) = ChoiceButton06.Name
        Tabela_klawiszy_Orange_nazwy(7) = ChoiceButton07.Name
        Tabela_klawiszy_Orange_nazwy(8) = ChoiceButton08.Name
        Tabela_klawiszy_Orange_nazwy(9) = ChoiceButton09.Name
        Tabela_klawiszy_Orange_nazwy(10) = ChoiceButton10.Name
        Tabela_klawiszy_Orange_nazwy(11) = ChoiceButton11.Name
        Tabela_klawiszy_Orange_nazwy(12) = ChoiceButton12.Name
        Tabela_klawiszy_Orange_nazwy(13) = ChoiceButton13.Name
        Tabela_klawiszy_Orange_nazwy(14) = ChoiceButton14.Name
        Tabela_klawiszy_Orange_nazwy(15) = ChoiceButton15.Name
        Tabela_klawiszy_Orange_nazwy(16) = ChoiceButton16.Name
        Tabela_klawiszy_Orange_nazwy(17) = ChoiceButton17.Name
        Tabela_klawiszy_Orange_nazwy(18) = ChoiceButton18.Name
        Tabela_klawiszy_Orange_nazwy(19) = ChoiceButton19.Name
        Tabela_klawiszy_Orange_nazwy(20) = ChoiceButton20.Name
        Tabela_klawiszy_Orange_nazwy(21) = ChoiceButton21.Name
        Tabela_klawiszy_Orange_nazwy(22) = ChoiceButton22.Name
        Tabela_klawiszy_Orange_nazwy(23) = ChoiceButton23.Name
        Tabela_klawiszy_Orange_nazwy(24) = ChoiceButton24.Name
        Tabela_klawiszy_Orange_nazwy(25) = ChoiceButton25.Name
        Tabela_klawiszy_Orange_nazwy(26) = ChoiceButton26.Name
        Tabela_klawiszy_Orange_nazwy(27) = ChoiceButton27.Name
        Tabela_klawiszy_Orange_nazwy(28) = ChoiceButton28.Name
        Tabela_klawiszy_Orange_nazwy(29) = ChoiceButton29.Name
        Tabela_klawiszy_Orange_nazwy(30) = ChoiceButton30.Name
        Tabela_klawiszy_Orange_nazwy(31) = ChoiceButton31.Name
        Tabela_klawiszy_Orange_nazwy(32) = ChoiceButton32.Name
        Tabela_klawiszy_Orange_nazwy(33) = ChoiceButton33.Name
        Tabela_klawiszy_Orange_nazwy(34) = ChoiceButton34.Name
        Tabela_klawiszy_Orange_nazwy(35) = ChoiceButton35.Name
        Tabela_klawiszy_Orange_nazwy(36) = ChoiceButton36.Name

        ' The colour scheme is applied to the whole form after the tables are filled and before
        ' any Checked state is set, so the check state restored below is the last change made to
        ' the buttons in this method.
        Global.SettingsExport.SettingsExporter.ApplyColorScheme(Me)
        ' The loop runs from 1 to 36 and so covers exactly the filled slots of both button tables.
        ' Both groups start from a known all-unchecked state whatever the designer set, so at most
        ' the buttons matched below end up checked.
        For i As Integer = 1 To 36
            ' The first group is reached through its table here, so the reversed block order does
            ' not matter: every one of its 36 buttons is visited exactly once.
            Tabela_klawiszy_Niebieskie(i).Checked = False
            ' The second group is cleared in the same pass, at the same position index.
            Tabela_klawiszy_Orange(i).Checked = False
        Next

        ' The first group is restored from setting Oznaczenie_Zestawu_2, converted with CStr and
        ' compared with the string returned for each key. The 36 keys are listed in table-position
        ' order, so this key belongs to position 1 here and to position 1 in the second group's
        ' restore below. String equality with = follows the project's Option Compare setting.
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(2992) Then
            ' Each test is a separate If, not ElseIf, so all 36 comparisons run on every load, and
            ' LookupString is called once per comparison. If two keys return equal strings, every
            ' matching button is checked. If the setting matches none, the whole group stays
            ' unchecked from the loop above.
            WorkTypeButton1.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(56930) Then
            WorkTypeButton2.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(6182) Then
            WorkTypeButton3.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(6196) Then
            WorkTypeButton4.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(67760) Then
            WorkTypeButton5.Checked = True
        End If
        ' This key is the sixth in the sequence and checks WorkTypeButton10, the button at table
        ' position 6. The second group's restore uses the same key for ChoiceButton06, also
        ' position 6.
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(3192) Then
            WorkTypeButton10.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(6222) Then
            WorkTypeButton9.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(90360) Then
            WorkTypeButton8.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(90366) Then
            WorkTypeButton7.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(90372) Then
            WorkTypeButton6.Checked = True
        End If
        ' Position 11 again: this key checks WorkTypeButton15 here, and in the second group it
        ' checks ChoiceButton11.
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(46304) Then
            WorkTypeButton15.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(6296) Then
            WorkTypeButton14.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(90378) Then
            WorkTypeButton13.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(3186) Then
            WorkTypeButton12.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(67766) Then
            WorkTypeButton11.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(6392) Then
            WorkTypeButton20.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(90384) Then
            WorkTypeButton19.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(56918) Then
            WorkTypeButton18.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(90390) Then
            WorkTypeButton17.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(56924) Then
            WorkTypeButton16.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(90396) Then
            WorkTypeButton25.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(90402) Then
            WorkTypeButton24.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(90408) Then
            WorkTypeButton23.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(79024) Then
            WorkTypeButton22.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(49176) Then
            WorkTypeButton21.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(90414) Then
            WorkTypeButton30.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(49008) Then
            WorkTypeButton29.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(49028) Then
            WorkTypeButton28.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(49048) Then
            WorkTypeButton27.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(49068) Then
            WorkTypeButton26.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(49088) Then
            WorkTypeButton35.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(49108) Then
            WorkTypeButton34.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(49128) Then
            WorkTypeButton33.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(49148) Then
            WorkTypeButton32.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(55376) Then
            WorkTypeButton31.Checked = True
        End If
        ' The last key of the first group checks WorkTypeButton36, position 36. From here the
        ' second group repeats the same 36 keys in the same order against the other setting.
        If CStr(My.Settings.Oznaczenie_Zestawu_2) = Global.StringTable.StringTable.LookupString(43630) Then
            WorkTypeButton36.Checked = True
        End If

        ' The second group is restored from setting Oznaczenie_Zestawu_1, not
        ' Oznaczenie_Zestawu_2. A value saved in either setting therefore selects the same table
        ' position in its own group. For example, a value equal to the string for key 3192 checks
        ' ChoiceButton06 here and, through the other setting, WorkTypeButton10.
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(2992) Then
            ChoiceButton01.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(56930) Then
            ChoiceButton02.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(6182) Then
            ChoiceButton03.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(6196) Then
            ChoiceButton04.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(67760) Then
            ChoiceButton05.Checked = True
        End If
        ' Sixth key, position 6: ChoiceButton06 here, paired with WorkTypeButton10 in the first
        ' group.
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(3192) Then
            ChoiceButton06.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(6222) Then
            ChoiceButton07.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(90360) Then
            ChoiceButton08.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(90366) Then
            ChoiceButton09.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(90372) Then
            ChoiceButton10.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(46304) Then
            ChoiceButton11.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(6296) Then
            ChoiceButton12.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(90378) Then
            ChoiceButton13.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(3186) Then
            ChoiceButton14.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(67766) Then
            ChoiceButton15.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(6392) Then
            ChoiceButton16.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(90384) Then
            ChoiceButton17.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(56918) Then
            ChoiceButton18.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(90390) Then
            ChoiceButton19.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(56924) Then
            ChoiceButton20.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(90396) Then
            ChoiceButton21.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(90402) Then
            ChoiceButton22.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(90408) Then
            ChoiceButton23.Checked = True
        End If
        ' Key 79024 sits at position 24 in both sequences: ChoiceButton24 here and
        ' WorkTypeButton22 in the first group, following its reversed block from 21 to 25.
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(79024) Then
            ChoiceButton24.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(49176) Then
            ChoiceButton25.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(90414) Then
            ChoiceButton26.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(49008) Then
            ChoiceButton27.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(49028) Then
            ChoiceButton28.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(49048) Then
            ChoiceButton29.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(49068) Then
            ChoiceButton30.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(49088) Then
            ChoiceButton31.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(49108) Then
            ChoiceButton32.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(49128) Then
            ChoiceButton33.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(49148) Then
            ChoiceButton34.Checked = True
        End If
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(55376) Then
            ChoiceButton35.Checked = True
        End If
        ' The final comparison covers position 36 for the second group. Any button left unchecked
        ' after this line stays in the state set by the clearing loop.
        If CStr(My.Settings.Oznaczenie_Zestawu_1) = Global.StringTable.StringTable.LookupString(43630) Then
            ChoiceButton36.Checked = True
        End If
    End Sub


End Class
End Namespace
