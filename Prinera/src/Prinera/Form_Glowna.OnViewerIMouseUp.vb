' Handles mouse releases over the two imposition viewers, and the buttons that fit those viewers
' to width or height. A release first passes a guard on work mode, magnifier and loading. It then
' resets the selected cell, lets a hit-test method fill wybrana_kolumna and wybrany_wiersz, and
' branches on IsGripperSingleMode. The wizard branch uses zero-based cells and a flipped Y
' coordinate; the normal branch uses one-based cells and a rectangle spanned from the _DOWN cell.
' Both branches work on shared form fields (CurrentSide, ActiveSheetIndex, wybrana_strona) and end
' by calling Przenumeruj and Rysuj_ctp(False), saving and restoring any field a loop borrows.
Imports SettingsExport.SettingsExporter
Imports App.Geometry.ImpositionState
Imports KeyHandling.SheetData

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    ''' <summary>
    ''' Because d is typed Object, d.PointToClient and d.Name are bound late at run time, so both
    ''' viewers share this handler and are told apart only by their Name strings.
    ''' </summary>
    Private Sub OnViewerIMouseUp(d As Object, e As MouseEventArgs) Handles Viewer1I.MouseUp, Viewer2I.MouseUp

        ' Releases are ignored while the work-mode or magnifier button is checked or IsLoading is
        ' set; And evaluates all three tests with no short-circuit.
        If btn_WorkMode_I.Checked = False And btn_Lupka_I.Checked = False And IsLoading = False Then

            ' Zero is below the one-based range the normal branch demands, so if its hit test
            ' leaves these untouched no menu opens and no cell is filled.
            wybrana_kolumna = 0
            wybrany_wiersz = 0

            ' Both branches require ActiveSourceTab to equal "Nie"; any other value makes the
            ' release do nothing past the reset.
            If ActiveSourceTab = "Nie" And IsGripperSingleMode = True Then
                ' Wizard cells are zero-based, so -1 marks a release outside every cell.
                wybrana_kolumna = -1
                wybrany_wiersz = -1
                ' Y is passed measured up from a baseline at PaddingLeft * UnitScale pixels: with
                ' a baseline of 500 and a click at Y 120 the hit test receives 380.
                SprawdzKliknietyUzytekKreator(CInt(d.PointToClient(e.Location).X), CInt(PaddingLeft * UnitScale - d.PointToClient(e.Location).Y))
                ' Only a left release on a real cell, with both indices still non-negative after
                ' the hit test, edits the wizard tables.
                If e.Button = MouseButtons.Left And wybrana_kolumna >= 0 And wybrany_wiersz >= 0 Then
                    If KreatorPlus180Click = False Then
                        ' With NowyKreatorKlikniete False only the current side is filled; the
                        ' multi-sheet checkbox picks summarising or column editing, never both.
                        If NowyKreatorKlikniete = False Then
                            Wypelnij_pojedyncza_tablice_wzorow(FoldCountHorizontal, wybrana_kolumna, wybrany_wiersz, CurrentSide)
                            If Not ButtonX_UzytekWieloarkuszowy.Checked Then
                                Podsumuj_skladke_I_KreatorTrue()
                            End If
                            If ButtonX_UzytekWieloarkuszowy.Checked Then
                                Fun_Kreator_EdycjaKolumn()
                            End If
                            Przenumeruj()
                            Rysuj_ctp(False)
                        End If
                        If NowyKreatorKlikniete = True Then
                            Wypelnij_pojedyncza_tablice_wzorow(FoldCountHorizontal, wybrana_kolumna, wybrany_wiersz, CurrentSide)
                            If Not ButtonX_UzytekWieloarkuszowy.Checked Then
                                ' Podsumuj_skladke_I_KreatorTrue takes no side argument, so
                                ' CurrentSide is set to 0 and then 1 around two calls to cover
                                ' both sides, and the saved value is restored after.
                                Dim int_aktualnie_wybrane_arkusze As Integer = CurrentSide

                                ValidateAndLinkRows(wybrana_kolumna, wybrany_wiersz, CurrentSide)

                                CurrentSide = 0
                                Podsumuj_skladke_I_KreatorTrue()
                                CurrentSide = 1
                                Podsumuj_skladke_I_KreatorTrue()

                                CurrentSide = int_aktualnie_wybrane_arkusze
                            End If

                            If ButtonX_UzytekWieloarkuszowy.Checked Then
                                ' ActiveSheetIndex steps through the fixed range 1 to 10, not the
                                ' DGW_Arkusze column count used in the normal branch, with one
                                ' ValidateAndLinkRows call per value; the starting index is saved
                                ' and restored.
                                Dim licznik_arkusza1 As Integer = ActiveSheetIndex


                                ActiveSheetIndex = 1
                                Do Until ActiveSheetIndex > 10
                                    ValidateAndLinkRows(wybrana_kolumna, wybrany_wiersz, CurrentSide)

                                    ActiveSheetIndex += 1
                                Loop

                                ActiveSheetIndex = licznik_arkusza1

                                Fun_Kreator_EdycjaKolumn()
                            End If
                            Przenumeruj()
                            Rysuj_ctp(False)
                        End If
                    End If
                    ' With the +180 flag set, the left release hands off to Item_Plus180Kreator's
                    ' click handler instead of filling tables.
                    If KreatorPlus180Click = True Then
                        Item_Plus180Kreator.RaiseClick()
                    End If
                End If
                If e.Button = MouseButtons.Right And wybrana_kolumna >= 0 And wybrany_wiersz >= 0 Then
                    ' The context menu opens only if this flag survives every test below; it
                    ' starts True and can only be cleared.
                    Dim ktore_klikniete As Boolean = True


                    ' Fold counts up to Licznik_Kreatorow_Kolorystyka never get the menu, whatever
                    ' the cell.
                    If FoldCountHorizontal <= Licznik_Kreatorow_Kolorystyka Then
                        ktore_klikniete = False
                    End If

                    ' Each fold count from 1 to 8 checks its own table: 1 EnabledH, 2 EnabledG, 3
                    ' EnabledF, 4 EnabledE, 5 EnabledD, 6 EnabledB, 7 EnabledA, 8 EnabledC; a
                    ' count outside 1..8 keeps the earlier result.
                    If FoldCountHorizontal = 1 Then
                        If EnabledH(wybrana_kolumna, wybrany_wiersz, CurrentSide) = False Then
                            ktore_klikniete = False
                        End If
                    End If
                    If FoldCountHorizontal = 2 Then
                        If EnabledG(wybrana_kolumna, wybrany_wiersz, CurrentSide) = False Then
                            ktore_klikniete = False
                        End If
                    End If
                    If FoldCountHorizontal = 3 Then
                        If EnabledF(wybrana_kolumna, wybrany_wiersz, CurrentSide) = False Then
                            ktore_klikniete = False
                        End If
                    End If
                    If FoldCountHorizontal = 4 Then
                        If EnabledE(wybrana_kolumna, wybrany_wiersz, CurrentSide) = False Then
                            ktore_klikniete = False
                        End If
                    End If
                    If FoldCountHorizontal = 5 Then
                        If EnabledD(wybrana_kolumna, wybrany_wiersz, CurrentSide) = False Then
                            ktore_klikniete = False
                        End If
                    End If
                    If FoldCountHorizontal = 6 Then
                        If EnabledB(wybrana_kolumna, wybrany_wiersz, CurrentSide) = False Then
                            ktore_klikniete = False
                        End If
                    End If

                    If FoldCountHorizontal = 7 Then
                        If EnabledA(wybrana_kolumna, wybrany_wiersz, CurrentSide) = False Then
                            ktore_klikniete = False
                        End If
                    End If

                    If FoldCountHorizontal = 8 Then
                        If EnabledC(wybrana_kolumna, wybrany_wiersz, CurrentSide) = False Then
                            ktore_klikniete = False
                        End If
                    End If

                    ' The label is set even when the menu stays closed and shows the cell
                    ' one-based: fold count 3, column 0, row 2 appends "3 1:3".
                    MenuLabelKreator.Text = EtykietaKreatora + CStr(FoldCountHorizontal) + " " + CStr(wybrana_kolumna + 1) + ":" + CStr(wybrany_wiersz + 1)
                    If ktore_klikniete = True Then
                        MenuPK_Kreator.Popup(Control.MousePosition)
                    End If

                End If
            End If

            ' Normal mode passes client coordinates unchanged and treats cells as one-based, so
            ' values below 1 mean no cell.
            If ActiveSourceTab = "Nie" And IsGripperSingleMode = False Then
                SprawdzKliknietyUzytekNormal(CInt(d.PointToClient(e.Location).X), CInt(d.PointToClient(e.Location).Y))
                If e.Button = MouseButtons.Right Then
                    If wybrana_kolumna >= 1 And wybrany_wiersz >= 1 Then
                        ' When the MarkLabelGrid entry equals one of five localized strings,
                        ' exactly that alignment item is checked and the rest cleared; if it
                        ' matches none, the items keep their previous states.
                        If MarkLabelGrid(wybrana_kolumna, wybrany_wiersz, ActiveSheetIndex, wybrana_strona) = My.Resources.ResourceStrings.LocalizedTextCC Then
                            Centralnie_Item.Checked = True
                            LewegoDolnego_Item.Checked = False
                            PrawegoDolnego_Item.Checked = False
                            LewegoGórnego_Item.Checked = False
                            PrawegoGórnego_Item.Checked = False
                        End If
                        If MarkLabelGrid(wybrana_kolumna, wybrany_wiersz, ActiveSheetIndex, wybrana_strona) = My.Resources.ResourceStrings.LocalizedTextLG Then
                            Centralnie_Item.Checked = False
                            LewegoDolnego_Item.Checked = False
                            PrawegoDolnego_Item.Checked = False
                            LewegoGórnego_Item.Checked = True
                            PrawegoGórnego_Item.Checked = False
                        End If
                        If MarkLabelGrid(wybrana_kolumna, wybrany_wiersz, ActiveSheetIndex, wybrana_strona) = My.Resources.ResourceStrings.LocalizedTextLD Then
                            Centralnie_Item.Checked = False
                            LewegoDolnego_Item.Checked = True
                            PrawegoDolnego_Item.Checked = False
                            LewegoGórnego_Item.Checked = False
                            PrawegoGórnego_Item.Checked = False
                        End If

                        If MarkLabelGrid(wybrana_kolumna, wybrany_wiersz, ActiveSheetIndex, wybrana_strona) = My.Resources.ResourceStrings.LocalizedTextPG Then
                            Centralnie_Item.Checked = False
                            LewegoDolnego_Item.Checked = False
                            PrawegoDolnego_Item.Checked = False
                            LewegoGórnego_Item.Checked = False
                            PrawegoGórnego_Item.Checked = True
                        End If
                        If MarkLabelGrid(wybrana_kolumna, wybrany_wiersz, ActiveSheetIndex, wybrana_strona) = My.Resources.ResourceStrings.LocalizedTextPD Then
                            Centralnie_Item.Checked = False
                            LewegoDolnego_Item.Checked = False
                            PrawegoDolnego_Item.Checked = True
                            LewegoGórnego_Item.Checked = False
                            PrawegoGórnego_Item.Checked = False
                        End If
                        Cursor.Position = New Point(Cursor.Position.X, Cursor.Position.Y)

                        ' A drag from column 2 row 1 to column 4 row 3 on the second viewer gives
                        ' "S2:4 - R1:3 (2)".
                        If d.Name = "Viewer1I" Then
                            MenuLabelImp.Text = "S" + CStr(wybrana_kolumna_DOWN) + ":" + CStr(wybrana_kolumna) + " - " + "R" + CStr(wybrany_wiersz_DOWN) + ":" + CStr(wybrany_wiersz) + " (1)"
                        End If


                        If d.Name = "Viewer2I" Then
                            MenuLabelImp.Text = "S" + CStr(wybrana_kolumna_DOWN) + ":" + CStr(wybrana_kolumna) + " - " + "R" + CStr(wybrany_wiersz_DOWN) + ":" + CStr(wybrany_wiersz) + " (2)"
                        End If

                        ' The menu opens at the screen cursor position, not at e.Location, which
                        ' is relative to the viewer.
                        MenuPK_Prinera.Popup(Cursor.Position)
                    End If
                End If




                If e.Button = MouseButtons.Left Then
                    ' Both the _DOWN cell and the release cell must be valid; they are treated as
                    ' opposite corners of a rectangle, in either drag direction.
                    If wybrana_kolumna >= 1 And wybrany_wiersz >= 1 And wybrana_kolumna_DOWN >= 1 And wybrany_wiersz_DOWN >= 1 Then

                        Dim i, j, jmin, jmax As Integer
                        ' Corners are ordered so the loops always count upward: a drag from column
                        ' 5 back to column 2 gives jmin 2 and jmax 5.
                        If wybrana_kolumna >= wybrana_kolumna_DOWN Then
                            jmax = wybrana_kolumna
                            jmin = wybrana_kolumna_DOWN


                        Else
                            jmin = wybrana_kolumna
                            jmax = wybrana_kolumna_DOWN

                        End If


                        Dim imin, imax As Integer
                        If wybrany_wiersz >= wybrany_wiersz_DOWN Then
                            imax = wybrany_wiersz
                            imin = wybrany_wiersz_DOWN
                        Else
                            imin = wybrany_wiersz
                            imax = wybrany_wiersz_DOWN

                        End If


                        ' With the +180 flag set, no cell is filled; Item_Plus180's click is
                        ' raised once and the summary calls at the end still run.
                        If KreatorPlus180Click = True Then
                            Item_Plus180.RaiseClick()
                        End If



                        If KreatorPlus180Click = False Then
                            ' Filling needs at least one file-list row; column 0 of its current
                            ' row is the value written into every cell of the rectangle.
                            If DGW_ListaPlikowI.RowCount > 0 Then
                                ' SB_Wierszami only sets visiting order: True walks column by
                                ' column with rows inner, False row by row with columns inner.
                                If Form_Opcje.SB_Wierszami.Value = True Then
                                    For j = jmin To jmax
                                        For i = imin To imax
                                            ZajmijUzytek(j, i, ActiveSheetIndex, wybrana_strona, DGW_ListaPlikowI.Item(0, DGW_ListaPlikowI.CurrentRow.Index).Value)
                                            ' The colour index cycles 1 to 25 from the cell's
                                            ' flag: 1 gives 1, 25 gives 25, 26 wraps to 1, and 0
                                            ' gives 0 because VB Mod keeps the sign of -1.
                                            ColorGrid(j, i, wybrana_strona) = PaletteColors((FoldMarkFlagGrid(j, i, ActiveSheetIndex, wybrana_strona) - 1) Mod 25 + 1)
                                            If ButtonX_UzytekWieloarkuszowy.Checked Then
                                                ' The flag just written is copied to every sheet
                                                ' from 1 to DGW_Arkusze.ColumnCount;
                                                ' ActiveSheetIndex is itself the loop variable, so
                                                ' it is saved before and restored after.
                                                Dim pdf_ulozenie As Integer = FoldMarkFlagGrid(j, i, ActiveSheetIndex, wybrana_strona)
                                                Dim int_akt_nr_arkusza = ActiveSheetIndex

                                                For ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount
                                                    ZajmijUzytek(j, i, ActiveSheetIndex, wybrana_strona, pdf_ulozenie)
                                                Next
                                                ActiveSheetIndex = int_akt_nr_arkusza
                                            End If
                                            ' Pairing runs per cell only for the new wizard in
                                            ' two-sided mode, when ButtonX_Jednostronny is
                                            ' unchecked.
                                            If NowyKreatorKlikniete = True Then
                                                If ButtonX_Jednostronny.Checked = False Then
                                                    If DGW_ListaPlikowI.RowCount > 0 Then
                                                        PlaceSheetPairs(j, i)
                                                    End If
                                                End If
                                            End If
                                        Next
                                    Next
                                End If
                                ' Same steps as the block above with the loop nesting swapped.
                                If Form_Opcje.SB_Wierszami.Value = False Then
                                    For i = imin To imax
                                        For j = jmin To jmax


                                            ZajmijUzytek(j, i, ActiveSheetIndex, wybrana_strona, DGW_ListaPlikowI.Item(0, DGW_ListaPlikowI.CurrentRow.Index).Value)

                                            ColorGrid(j, i, wybrana_strona) = PaletteColors((FoldMarkFlagGrid(j, i, ActiveSheetIndex, wybrana_strona) - 1) Mod 25 + 1)
                                            If ButtonX_UzytekWieloarkuszowy.Checked Then
                                                Dim pdf_ulozenie As Integer = FoldMarkFlagGrid(j, i, ActiveSheetIndex, wybrana_strona)
                                                Dim int_akt_nr_arkusza = ActiveSheetIndex

                                                For ActiveSheetIndex = 1 To DGW_Arkusze.ColumnCount
                                                    ZajmijUzytek(j, i, ActiveSheetIndex, wybrana_strona, pdf_ulozenie)
                                                Next
                                                ActiveSheetIndex = int_akt_nr_arkusza
                                            End If
                                            If NowyKreatorKlikniete = True Then
                                                If ButtonX_Jednostronny.Checked = False Then
                                                    If DGW_ListaPlikowI.RowCount > 0 Then
                                                        PlaceSheetPairs(j, i)
                                                    End If
                                                End If

                                            End If

                                        Next

                                    Next
                                End If
                            End If
                        End If

                        ' RecalculatePrintArea runs only when IsProcessingCanceled is set, and
                        ' before the summary so the calls below follow it.
                        If IsProcessingCanceled = True Then
                            RecalculatePrintArea()
                        End If

                        ' These calls run after every accepted left release, including the +180
                        ' case and an empty file list, so they run even when no cell changed.
                        Podsumuj_skladke_I()
                        Przenumeruj()
                        Rysuj_ctp(False)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub OnFitWidthChanged(d As Object, e As EventArgs) Handles btn_ViewerSzerokosc_I.Click, btn_ViewerSzerokosc_M.Click
        If d.Name = "btn_ViewerSzerokosc_I" Then
            Viewery_I_FitWidth()
        End If
        If d.Name = "btn_ViewerSzerokosc_M" Then
            Viewery_M_FitWidth()
        End If
    End Sub

    ''' <summary>
    ''' Same dispatch as the width handler, calling the fit-height routines instead.
    ''' </summary>
    Private Sub OnFitHeightChanged(d As Object, e As EventArgs) Handles btn_ViewerWysokosc_I.Click, btn_ViewerWysokosc_M.Click
        If d.Name = "btn_ViewerWysokosc_I" Then
            Viewery_I_FitHeight()
        End If
        If d.Name = "btn_ViewerWysokosc_M" Then
            Viewery_M_FitHeight()
        End If

    End Sub
End Class
End Namespace
