' Sets which division-related items in the MenuPK_Kreator popup are enabled, based on the current
' horizontal fold count, the level count in ilosc_poziomow_powodnet and the selected cell held in
' wybrana_kolumna and wybrany_wiersz. The remaining handlers each open one modal tool dialog
' through its My.Forms default instance. The popup handler reads only shared state from
' App.Geometry.ImpositionState and KeyHandling.SheetData and writes nothing but button properties,
' so it depends on that state being current when the menu opens.
Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Runs on every opening of the popup and sets each button's state anew, so a result from an
    ''' earlier opening never carries over.
    ''' </summary>
    Private Sub OnPopupOpen(ByVal d As Object, ByVal e As Global.DevComponents.DotNetBar.PopupOpenEventArgs) Handles MenuPK_Kreator.PopupOpen
        ' With 7 or 8 horizontal folds the button is disabled and its text is reset to the bare
        ' resource string, which removes any suffix added on an earlier opening.
        If App.Geometry.ImpositionState.FoldCountHorizontal = 7 Or App.Geometry.ImpositionState.FoldCountHorizontal = 8 Then
            Btn_Podzielna2.Enabled = False
            Btn_Podzielna2.Text = My.Resources.ResourceStrings.txtPodziel_na_2x
        Else
            Btn_Podzielna2.Enabled = True
            ' The suffix shows the next fold count: with FoldCountHorizontal = 3 the text becomes
            ' txtPodziel_na_2x, then DivisionSeparator, then "4".
            Btn_Podzielna2.Text = My.Resources.ResourceStrings.txtPodziel_na_2x & KeyHandling.SheetData.DivisionSeparator & CStr(App.Geometry.ImpositionState.FoldCountHorizontal + 1)
        End If

        ' Btn_Podzielna3 is enabled for exactly one fold count, 4.
        If App.Geometry.ImpositionState.FoldCountHorizontal <> 4 Then
            Btn_Podzielna3.Enabled = False
        Else
            Btn_Podzielna3.Enabled = True
        End If

        ' usuwanie podzialu
        Btn_UsunPodzial.Enabled = True
        ' Btn_UsunPodzial starts enabled, and every later test can only switch it off. For
        ' example, with FoldCountHorizontal = 3 and ilosc_poziomow_powodnet = 2, 3 - 1 = 2, so the
        ' button is disabled.
        If App.Geometry.ImpositionState.FoldCountHorizontal - 1 = KeyHandling.SheetData.ilosc_poziomow_powodnet Then Btn_UsunPodzial.Enabled = False
        ' When pWLASNY_UKLAD_POZIOMY_1_2 is set, a gap of two also disables it: for example, 4
        ' folds with ilosc_poziomow_powodnet = 2.
        If KeyHandling.SheetData.pWLASNY_UKLAD_POZIOMY_1_2 Then
            If App.Geometry.ImpositionState.FoldCountHorizontal - 2 = KeyHandling.SheetData.ilosc_poziomow_powodnet Then Btn_UsunPodzial.Enabled = False
        End If

        'zasady wylączeni guzików
        If Btn_UsunPodzial.Enabled = True Then
            ' For level counts 1 and 3, odd fold counts (3, 5) pair the selected cell with a
            ' neighbouring row and even counts (4, 6) with a neighbouring column. Each fold count
            ' uses its own bWartosc_paginy variant, and anything other than True from it disables
            ' the button.
            If KeyHandling.SheetData.ilosc_poziomow_powodnet = 1 Or KeyHandling.SheetData.ilosc_poziomow_powodnet = 3 Then
                If App.Geometry.ImpositionState.FoldCountHorizontal = 3 Then
                    ' The partner index is found by parity: even index + 1, odd index - 1. Row 2
                    ' is checked against row 3, and row 5 against row 4. In VB a negative index
                    ' gives a negative Mod result, so it matches neither branch and the button is
                    ' left unchanged.
                    If wybrany_wiersz Mod 2 = 0 Then
                        'jeżeli wiersz parzysty to brać pod uwagę wiersz obok
                        If Not KeyHandling.SheetData.bWartosc_paginy(wybrana_kolumna, wybrany_wiersz + 1, KeyHandling.SheetData.iLast) = True Then Btn_UsunPodzial.Enabled = False
                    End If
                    If wybrany_wiersz Mod 2 = 1 Then
                        'jeżeli wiersz nie parzysty to brać pod uwagę wiersz wyżej
                        If Not KeyHandling.SheetData.bWartosc_paginy(wybrana_kolumna, wybrany_wiersz - 1, KeyHandling.SheetData.iLast) = True Then Btn_UsunPodzial.Enabled = False
                    End If
                End If
                ' Same pairing as for rows, applied to columns: column 0 checks column 1, and
                ' column 3 checks column 2.
                If App.Geometry.ImpositionState.FoldCountHorizontal = 4 Then
                    If wybrana_kolumna Mod 2 = 0 Then
                        'jeżeli kolumna parzysty to brać pod uwagę kol obok
                        If Not KeyHandling.SheetData.bWartosc_paginy1(wybrana_kolumna + 1, wybrany_wiersz, KeyHandling.SheetData.iLast) = True Then Btn_UsunPodzial.Enabled = False
                    End If
                    If wybrana_kolumna Mod 2 = 1 Then
                        'jeżeli kolumna nie parzysta to brać pod uwagę kol obok
                        If Not KeyHandling.SheetData.bWartosc_paginy1(wybrana_kolumna - 1, wybrany_wiersz, KeyHandling.SheetData.iLast) = True Then Btn_UsunPodzial.Enabled = False
                    End If
                End If
                ' Five folds repeat the row pairing of the three-fold case but use
                ' bWartosc_paginyA.
                If App.Geometry.ImpositionState.FoldCountHorizontal = 5 Then
                    If wybrany_wiersz Mod 2 = 0 Then
                        'jeżeli wiersz parzysty to brać pod uwagę wiersz obok
                        If Not KeyHandling.SheetData.bWartosc_paginyA(wybrana_kolumna, wybrany_wiersz + 1, KeyHandling.SheetData.iLast) = True Then Btn_UsunPodzial.Enabled = False
                    End If
                    If wybrany_wiersz Mod 2 = 1 Then
                        'jeżeli wiersz nie parzysty to brać pod uwagę wiersz wyżej
                        If Not KeyHandling.SheetData.bWartosc_paginyA(wybrana_kolumna, wybrany_wiersz - 1, KeyHandling.SheetData.iLast) = True Then Btn_UsunPodzial.Enabled = False
                    End If
                End If
                ' Six folds repeat the column pairing of the four-fold case with
                ' bWartosc_paginyA1.
                If App.Geometry.ImpositionState.FoldCountHorizontal = 6 Then
                    If wybrana_kolumna Mod 2 = 0 Then
                        'jeżeli kolumna parzysta to brać pod uwagę kolumnę obok
                        If Not KeyHandling.SheetData.bWartosc_paginyA1(wybrana_kolumna + 1, wybrany_wiersz, KeyHandling.SheetData.iLast) = True Then Btn_UsunPodzial.Enabled = False
                    End If
                    If wybrana_kolumna Mod 2 = 1 Then
                        'jeżeli kolumna nieparzysta to brać pod uwagę kolumnę obok
                        If Not KeyHandling.SheetData.bWartosc_paginyA1(wybrana_kolumna - 1, wybrany_wiersz, KeyHandling.SheetData.iLast) = True Then Btn_UsunPodzial.Enabled = False
                    End If
                End If
            End If
            ' For two levels the parity rule is reversed: even fold counts (4, 6) pair rows and
            ' odd counts (5, 7) pair columns. Fold counts outside 4 to 7 get no cell check here.
            If KeyHandling.SheetData.ilosc_poziomow_powodnet = 2 Then
                ' This four-fold case calls bWartosc_paginy1, the same function the one- and
                ' three-level branch uses for four folds, but here it pairs rows instead of
                ' columns.
                If App.Geometry.ImpositionState.FoldCountHorizontal = 4 Then
                    If wybrany_wiersz Mod 2 = 0 Then
                        'jeżeli wiersz parzysty to brać pod uwagę wiersz obok
                        If Not KeyHandling.SheetData.bWartosc_paginy1(wybrana_kolumna, wybrany_wiersz + 1, KeyHandling.SheetData.iLast) = True Then Btn_UsunPodzial.Enabled = False
                    End If
                    If wybrany_wiersz Mod 2 = 1 Then
                        'jeżeli wiersz nie parzysty to brać pod uwagę wiersz wyżej
                        If Not KeyHandling.SheetData.bWartosc_paginy1(wybrana_kolumna, wybrany_wiersz - 1, KeyHandling.SheetData.iLast) = True Then Btn_UsunPodzial.Enabled = False
                    End If
                End If
                ' Column pairing with bWartosc_paginyA, the function the other branch uses for
                ' five folds with rows.
                If App.Geometry.ImpositionState.FoldCountHorizontal = 5 Then
                    If wybrana_kolumna Mod 2 = 0 Then
                        'jeżeli kolumna parzysta to brać pod uwagę kolumnę obok
                        If Not KeyHandling.SheetData.bWartosc_paginyA(wybrana_kolumna + 1, wybrany_wiersz, KeyHandling.SheetData.iLast) = True Then Btn_UsunPodzial.Enabled = False
                    End If
                    If wybrana_kolumna Mod 2 = 1 Then
                        'jeżeli kolumna nieparzysta to brać pod uwagę kolumnę obok
                        If Not KeyHandling.SheetData.bWartosc_paginyA(wybrana_kolumna - 1, wybrany_wiersz, KeyHandling.SheetData.iLast) = True Then Btn_UsunPodzial.Enabled = False
                    End If
                End If
                ' Row pairing with bWartosc_paginyA1.
                If App.Geometry.ImpositionState.FoldCountHorizontal = 6 Then
                    If wybrany_wiersz Mod 2 = 0 Then
                        'jeżeli wiersz parzysty to brać pod uwagę wiersz obok
                        If Not KeyHandling.SheetData.bWartosc_paginyA1(wybrana_kolumna, wybrany_wiersz + 1, KeyHandling.SheetData.iLast) = True Then Btn_UsunPodzial.Enabled = False
                    End If
                    If wybrany_wiersz Mod 2 = 1 Then
                        'jeżeli wiersz nie parzysty to brać pod uwagę wiersz wyżej
                        If Not KeyHandling.SheetData.bWartosc_paginyA1(wybrana_kolumna, wybrany_wiersz - 1, KeyHandling.SheetData.iLast) = True Then Btn_UsunPodzial.Enabled = False
                    End If
                End If
                ' Seven folds are checked only for two levels, using bWartosc_paginyA4 with column
                ' pairing.
                If App.Geometry.ImpositionState.FoldCountHorizontal = 7 Then
                    If wybrana_kolumna Mod 2 = 0 Then
                        'jeżeli kolumna parzysta to brać pod uwagę kolumnę obok
                        If Not KeyHandling.SheetData.bWartosc_paginyA4(wybrana_kolumna + 1, wybrany_wiersz, KeyHandling.SheetData.iLast) = True Then Btn_UsunPodzial.Enabled = False
                    End If
                    If wybrana_kolumna Mod 2 = 1 Then
                        'jeżeli kolumna nieparzysta to brać pod uwagę kolumnę obok
                        If Not KeyHandling.SheetData.bWartosc_paginyA4(wybrana_kolumna - 1, wybrany_wiersz, KeyHandling.SheetData.iLast) = True Then Btn_UsunPodzial.Enabled = False
                    End If
                End If

            End If

        End If

    End Sub

    Private Sub OnEmptyClick(ByVal d As Object, ByVal e As Global.System.EventArgs) Handles LabelX_Status.Click

    End Sub

    ''' <summary>
    ''' ShowDialog is modal, so the main form stays blocked until this dialog closes. The same holds
    ''' for each handler below.
    ''' </summary>
    Private Sub ShowCode128Dialog(ByVal d As Object, ByVal e As Global.System.EventArgs) Handles ButtonItem11.Click
        My.Forms.Dodatkowe_Code128.ShowDialog()
    End Sub

    Private Sub ShowEan13Dialog(ByVal d As Object, ByVal e As Global.System.EventArgs) Handles Button_EAN13EAN8.Click
        My.Forms.Dodatkowe_EAN13_v1.ShowDialog()
    End Sub

    Private Sub ShowQrDialog(ByVal d As Object, ByVal e As Global.System.EventArgs) Handles ButtonItem32.Click
        My.Forms.Dodatkowe_QR.ShowDialog()
    End Sub

    Private Sub ShowFlattenFormDialog(ByVal d As Object, ByVal e As Global.System.EventArgs) Handles ButtonItem22.Click
        My.Forms.Dodatkowe_FlattenForm.ShowDialog()
    End Sub

End Class
End Namespace
