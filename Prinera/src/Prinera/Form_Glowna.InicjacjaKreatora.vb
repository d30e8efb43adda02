' Switches the main form into wizard mode and resets its data for that mode. InicjacjaKreatora
' saves the current marker switches and bleed values into the old* fields and then forces those
' switches off and all four bleeds equal. It disables the ribbon and marker controls, rebuilds the
' *_I arrays from the sizes of the matching aktywne_* masks, and lays out a ten-column sheet grid.
' zmiana_kolorow stays True from the start of that routine until its last line.
' Wyczysc_wszystkie_uzytkiKreator clears one set index in the eight Placements/Colors array pairs,
' using the same masks. Two event handlers open the file-join dialog and redraw when the summary
' switch changes, unless settings are loading.
Imports System.Drawing.Imaging
Imports KeyHandling
Imports App.Geometry
Imports Imposition
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ' SZtuczne wyłącznia zmiany kolorow podczas Kreotry

    Public Sub InicjacjaKreatora()
        SheetData.InitializeRotations()
        ' The flag is raised before any control value below is changed and lowered only after
        ' PrzenumerujI, so anything that reads it while this routine runs sees it set.
        zmiana_kolorow = True
        ' Both viewer documents are closed before the layout state below is rebuilt.
        GetViewer1IDocument().Close()
        GetViewer2IDocument().Close()

        ' ----------- WYŁĄCZENIE ELEMENTOW WZGLĘDEM WYALACZANYCH ZNACZNIKOW
        ' ELEMENTY POMOCNICZE!!

        'znacznikowanie pasery2

        oldPrzelacznikPasery2 = Znaczniki_BrutPas.sb_PASERY2.Value
        ' The previous switch value was copied into oldPrzelacznikPasery2 just above, so forcing
        ' it off here does not lose the user's setting; the same save-then-force pattern is used
        ' for the Uchida switch.
        Znaczniki_BrutPas.sb_PASERY2.Value = False
        ButtonX_ZnacznikiPasery2.Enabled = False

        'znacznikowanie Uchida
        oldPrzelacznikUchida = Znaczniki_UCHIDA.sb_UCHIDA.Value
        Znaczniki_UCHIDA.sb_UCHIDA.Value = False
        ButtonX_ZnacznikiWycinarek.Enabled = False


        'spady ich wyłączenie


        'zapisz do oldNN
        oldNUD_Sl_i = NUD_Sl_i.Value
        oldNUD_Sp_i = NUD_Sp_i.Value
        oldNUD_Sg_i = NUD_Sg_i.Value
        oldNUD_Sd_i = NUD_Sd_i.Value

        oldChB_SpadyRowne_i = ChB_SpadyRowne_i.Checked
        ' Equal bleeds is forced on, and the right, top and bottom bleeds are then copied from the
        ' left one. For example, a left bleed of 3 gives 3 on every side. With the three spinners
        ' and the checkbox disabled, only the left bleed stays editable.
        ChB_SpadyRowne_i.Checked = True
        'Spady na wyłączenie
        NUD_Sp_i.Value = NUD_Sl_i.Value
        NUD_Sg_i.Value = NUD_Sl_i.Value
        NUD_Sd_i.Value = NUD_Sl_i.Value
        NUD_Sp_i.Enabled = False
        NUD_Sg_i.Enabled = False
        NUD_Sd_i.Enabled = False
        ChB_SpadyRowne_i.Enabled = False

        ' wyłączenie rozmiarów podstawowych
        Form_Opcje.ButtonX_RozmiaryPodstawoweKreator.Enabled = False


        ' ----------- WYŁĄCZENIE ELEMENTOW WZGLĘDEM WYALACZANYCH ZNACZNIKOW 
        ' ELEMENTY ZNACZNIKO TWÓRCZE!!
        Znaczniki_Netto.TLP_NaroznikiNetto.Enabled = False
        'wyłączenie pozycji podstawowych
        Znaczniki_Netto.SwitchNettoCenter.Enabled = False
        Znaczniki_Brutto.sb_ZaznaczNaroznikiB.Enabled = False


        'rozstaw_uzytkow
        ReDim SheetData.rozstaw_uzytkow_I(SheetData.aktywne_rozstaw.GetLength(0), SheetData.aktywne_rozstaw.GetLength(1), 1)

        'rozstaw_uzytkow_A
        ReDim SheetData.rozstaw_uzytkow_A_I(SheetData.aktywne_rozstaw.GetLength(0), SheetData.aktywne_rozstaw.GetLength(1), 1)

        'rozstaw_uzytkow_B
        ReDim SheetData.rozstaw_uzytkow_B_I(SheetData.aktywne_rozstaw.GetLength(0), SheetData.aktywne_rozstaw.GetLength(1), 1)

        'rozstaw_uzytkow_C
        ReDim SheetData.rozstaw_uzytkow_C_I(SheetData.aktywne_rozstaw.GetLength(0), SheetData.aktywne_rozstaw.GetLength(1), 1)

        ' ------------- ELEMENTY TNACE 
        'UCHIDY
        'tnace
        ReDim SheetData.Uchwyty_tnace_uzytki_I(SheetData.aktywne_uchida.GetLength(0), SheetData.aktywne_uchida.GetLength(1), 1)
        'U_uzytki_A
        ReDim SheetData.U_uzytki_A_I(SheetData.aktywne_uchida.GetLength(0), SheetData.aktywne_uchida.GetLength(1), 1)
        'U_uzytki_B
        ReDim SheetData.U_uzytki_B_I(SheetData.aktywne_uchida.GetLength(0), SheetData.aktywne_uchida.GetLength(1), 1)
        'U_uzytki_C
        ReDim SheetData.U_uzytki_C_I(SheetData.aktywne_uchida.GetLength(0), SheetData.aktywne_uchida.GetLength(1), 1)

        'PASERY
        'cięcia z paserami II 
        ReDim SheetData.tnace_uzytki_I(SheetData.aktywne_pasery.GetLength(0), SheetData.aktywne_pasery.GetLength(1), 1)
        ' Each ReDim passes GetLength as the upper bound, and VB bounds are inclusive, so every
        ' first and second dimension is one larger than the mask's, while the last dimension
        ' always holds two entries (0 and 1). A 4×3×2 mask gives a 5×4×2 array. Without Preserve,
        ' all earlier contents are discarded and every element returns to its default value.
        ReDim SheetData.U_uzytki_PA1_I(SheetData.aktywne_pasery.GetLength(0), SheetData.aktywne_pasery.GetLength(1), 1)
        ReDim SheetData.U_uzytki_PA2_I(SheetData.aktywne_pasery.GetLength(0), SheetData.aktywne_pasery.GetLength(1), 1)
        ReDim SheetData.U_uzytki_PC_I(SheetData.aktywne_pasery.GetLength(0), SheetData.aktywne_pasery.GetLength(1), 1)

        'WYCINARKI
        'tnace
        ReDim SheetData.tnace_uzytki_W_I(SheetData.aktywne_wycinarki.GetLength(0), SheetData.aktywne_wycinarki.GetLength(1), 1)
        'wytlaczanki
        ReDim SheetData.U_uzytki_WX_I(SheetData.aktywne_wycinarki.GetLength(0), SheetData.aktywne_wycinarki.GetLength(1), 1)
        ReDim SheetData.U_uzytki_WY_I(SheetData.aktywne_wycinarki.GetLength(0), SheetData.aktywne_wycinarki.GetLength(1), 1)
        ReDim SheetData.U_uzytki_WC_I(SheetData.aktywne_wycinarki.GetLength(0), SheetData.aktywne_wycinarki.GetLength(1), 1)

        'PERFORACJA
        'tnace
        ReDim SheetData.tnace_uzytki_P_I(SheetData.aktywne_perforacja.GetLength(0), SheetData.aktywne_perforacja.GetLength(1), 1)
        'wytlaczanki
        ReDim SheetData.U_uzytki_P1_I(SheetData.aktywne_perforacja.GetLength(0), SheetData.aktywne_perforacja.GetLength(1), 1)
        ReDim SheetData.U_uzytki_P2_I(SheetData.aktywne_perforacja.GetLength(0), SheetData.aktywne_perforacja.GetLength(1), 1)
        ReDim SheetData.U_uzytki_P3_I(SheetData.aktywne_perforacja.GetLength(0), SheetData.aktywne_perforacja.GetLength(1), 1)

        'SUMMARY
        ReDim SheetData.oP_sumarry1_I(SheetData.aktywne_summary.GetLength(0), SheetData.aktywne_summary.GetLength(1), 1)
        ReDim SheetData.oP_sumarry2_I(SheetData.aktywne_summary.GetLength(0), SheetData.aktywne_summary.GetLength(1), 1)

        ReDim SheetData.oN_sumarry1_I(SheetData.aktywne_summary.GetLength(0), SheetData.aktywne_summary.GetLength(1), 1)
        ReDim SheetData.oN_sumarry2_I(SheetData.aktywne_summary.GetLength(0), SheetData.aktywne_summary.GetLength(1), 1)

        ' SUMMARY rob1 imp
        ReDim SheetData.Uchwyty_tnace_I(SheetData.aktywne_summary_imp.GetLength(0), SheetData.aktywne_summary_imp.GetLength(1), 1)

        ReDim SheetData.Uchida_tnace_mniejsze_I(SheetData.aktywne_summary_imp.GetLength(0), SheetData.aktywne_summary_imp.GetLength(1), 1)
        ReDim SheetData.Uchida_tnace_wieksze_I(SheetData.aktywne_summary_imp.GetLength(0), SheetData.aktywne_summary_imp.GetLength(1), 1)
        ReDim SheetData.Uchida_tnace_rowne_I(SheetData.aktywne_summary_imp.GetLength(0), SheetData.aktywne_summary_imp.GetLength(1), 1)


        'Paserowanie
        ReDim SheetData.U_paser_mniejszy_l_v2_I(SheetData.aktywne_paserowanie.GetLength(0), SheetData.aktywne_paserowanie.GetLength(1), 1)
        ReDim SheetData.U_paser_mniejszy_r_v2_I(SheetData.aktywne_paserowanie.GetLength(0), SheetData.aktywne_paserowanie.GetLength(1), 1)

        ReDim SheetData.U_paser_wiekszy_l_v2_I(SheetData.aktywne_paserowanie.GetLength(0), SheetData.aktywne_paserowanie.GetLength(1), 1)
        ReDim SheetData.U_paser_wiekszy_r_v2_I(SheetData.aktywne_paserowanie.GetLength(0), SheetData.aktywne_paserowanie.GetLength(1), 1)

        'wyłączanie elementow 
        RibbonBar5.Enabled = False
        RibbonBar3.Enabled = False
        RibbonBar_Uzytek_i.Enabled = False

        Tlp_NPArkusze.Visible = False

        RibbonTabItem_MULTI.Enabled = False

        ButtonItem_NowaImpozycja2.Enabled = False
        Button_UsunNieaktywne.Visible = False
        DiesExpandablePanel.Enabled = False

        ' The gripper single mode flag is set before the grid and print area are recalculated
        ' below.
        ImpositionState.IsGripperSingleMode = True
        ' ustawianie parametrów arkusza
        DGW_Arkusze.ColumnCount = 10
        ' Selecting cell (0, 0) requires the grid to already have at least one row.
        DGW_Arkusze.Item(0, 0).Selected = True
        ImpositionState.ActiveSheetIndex = 1
        Do
            ' ActiveSheetIndex doubles as the loop counter, running from 1 to 10. Column k−1 of
            ' row 0 receives the number k, so the grid shows sheets 1 to 10.
            DGW_Arkusze.Item(ImpositionState.ActiveSheetIndex - 1, 0).Value = ImpositionState.ActiveSheetIndex
            DGW_Arkusze.Columns(ImpositionState.ActiveSheetIndex - 1).DefaultCellStyle.Font = New Font("", 9.75, FontStyle.Regular)
            DGW_Arkusze.Columns(ImpositionState.ActiveSheetIndex - 1).MinimumWidth = 42
            DGW_Arkusze.Rows(0).Height = 22
            ' The width is (grid width + 10) integer-divided by 10, with a floor of 42. A
            ' 600-pixel grid gives 610 \ 10 = 61. A 400-pixel grid gives 41, which the floor
            ' raises to 42.
            DGW_Arkusze.Columns(ImpositionState.ActiveSheetIndex - 1).Width = Math.Max(42, (DGW_Arkusze.Width + DGW_Arkusze.ColumnCount) \ DGW_Arkusze.ColumnCount)

            ImpositionState.ActiveSheetIndex += 1
        Loop While ImpositionState.ActiveSheetIndex <= 10
        ' After the loop the counter is left at 11, so it is put back to 1 to make the first sheet
        ' active.
        ImpositionState.ActiveSheetIndex = 1

        btnWykonajSzablon.Visible = False

        ' The print area is recalculated only after the sheet grid and gripper mode are set.
        SettingsExporter.RecalculatePrintArea()

        ' Or evaluates both flags. If either is set, the cover and middle pages are both switched
        ' on. Otherwise only the middle page is switched off, and IsCoverPageActive keeps whatever
        ' value it already had.
        If SheetData.DoubleSided Or SheetData.Mirrored Then
            LayoutCalculator.IsCoverPageActive = True
            LayoutCalculator.IsMiddlePageActive = True
        Else
            LayoutCalculator.IsMiddlePageActive = False
        End If

        Znaczniki_Netto.TLP_NaroznikiNetto.Enabled = False

        ' The error level is cleared before PrzenumerujI runs, and the color-change flag is
        ' lowered only after that.
        SettingsExporter.ErrorLevelSetting = ""
        PrzenumerujI()
        zmiana_kolorow = False

    End Sub

    ' -------------------------- WYCZYSZCZENIE WSZYSTKICH KOMPLETOW
    Sub Wyczysc_wszystkie_uzytkiKreator(Komplet As Integer)
        ' Komplet selects the fourth index of every Placements and Colors array, so it must be
        ' within that dimension or an IndexOutOfRangeException is thrown. Each block walks the
        ' first two dimensions of one mask and handles side 0 and side 1 separately. Where the
        ' mask entry is True, the placement is set to 0 and the color to White; entries whose mask
        ' is False keep their values. The pairs run from summary_imp→A, summary→B, paserowanie→C,
        ' perforacja→D, wycinarki→E and pasery→F to uchida→G and rozstaw→H.
        Dim i, j As Integer

        'summary Robienie impozycji
        For i = 0 To SheetData.aktywne_summary_imp.GetLength(0) - 1
            ' The loop bounds come from the mask, not from PlacementsA, so PlacementsA and ColorsA
            ' must be at least as large as the mask in their first two dimensions.
            For j = 0 To SheetData.aktywne_summary_imp.GetLength(1) - 1
                'A
                If SheetData.aktywne_summary_imp(i, j, 0) = True Then
                    SheetData.PlacementsA(i, j, 0, Komplet) = 0

                    SheetData.ColorsA(i, j, 0, Komplet) = Color.White
                End If


                'B
                If SheetData.aktywne_summary_imp(i, j, 1) = True Then
                    ' The "B" case here is side index 1 of the same PlacementsA and ColorsA
                    ' arrays, not the PlacementsB array.
                    SheetData.PlacementsA(i, j, 1, Komplet) = 0
                    SheetData.ColorsA(i, j, 1, Komplet) = Color.White
                End If


            Next
        Next

        'SUMMARY
        For i = 0 To SheetData.aktywne_summary.GetLength(0) - 1
            For j = 0 To SheetData.aktywne_summary.GetLength(1) - 1
                If SheetData.aktywne_summary(i, j, 0) = True Then
                    SheetData.PlacementsB(i, j, 0, Komplet) = 0

                    SheetData.ColorsB(i, j, 0, Komplet) = Color.White
                End If
                If SheetData.aktywne_summary(i, j, 1) = True Then
                    SheetData.PlacementsB(i, j, 1, Komplet) = 0
                    SheetData.ColorsB(i, j, 1, Komplet) = Color.White
                End If
            Next
        Next

        'Paserowanie
        For i = 0 To SheetData.aktywne_paserowanie.GetLength(0) - 1
            ' Because ReDim above makes arrays one element larger per dimension than their masks,
            ' loops bounded by GetLength − 1 of a mask never reach the extra last row and column
            ' of such arrays.
            For j = 0 To SheetData.aktywne_paserowanie.GetLength(1) - 1


                'A
                If SheetData.aktywne_paserowanie(i, j, 0) = True Then
                    SheetData.PlacementsC(i, j, 0, Komplet) = 0

                    SheetData.ColorsC(i, j, 0, Komplet) = Color.White
                End If


                If SheetData.aktywne_paserowanie(i, j, 1) = True Then
                    SheetData.PlacementsC(i, j, 1, Komplet) = 0
                    SheetData.ColorsC(i, j, 1, Komplet) = Color.White
                End If

            Next
        Next

        ' PERFORACJA
        'tnace
        For i = 0 To SheetData.aktywne_perforacja.GetLength(0) - 1
            For j = 0 To SheetData.aktywne_perforacja.GetLength(1) - 1
                If SheetData.aktywne_perforacja(i, j, 0) = True Then
                    SheetData.PlacementsD(i, j, 0, Komplet) = 0

                    SheetData.ColorsD(i, j, 0, Komplet) = Color.White
                End If
                If SheetData.aktywne_perforacja(i, j, 1) = True Then
                    SheetData.PlacementsD(i, j, 1, Komplet) = 0
                    SheetData.ColorsD(i, j, 1, Komplet) = Color.White
                End If
            Next
        Next

        ' WYCINARKI
        'Uchwyty-tnace
        For i = 0 To SheetData.aktywne_wycinarki.GetLength(0) - 1
            For j = 0 To SheetData.aktywne_wycinarki.GetLength(1) - 1
                If SheetData.aktywne_wycinarki(i, j, 0) = True Then
                    SheetData.PlacementsE(i, j, 0, Komplet) = 0

                    SheetData.ColorsE(i, j, 0, Komplet) = Color.White
                End If
                If SheetData.aktywne_wycinarki(i, j, 1) = True Then
                    SheetData.PlacementsE(i, j, 1, Komplet) = 0
                    SheetData.ColorsE(i, j, 1, Komplet) = Color.White
                End If
            Next
        Next

        'PASERY 
        'tnace
        For i = 0 To SheetData.aktywne_pasery.GetLength(0) - 1
            For j = 0 To SheetData.aktywne_pasery.GetLength(1) - 1
                If SheetData.aktywne_pasery(i, j, 0) = True Then
                    SheetData.PlacementsF(i, j, 0, Komplet) = 0

                    SheetData.ColorsF(i, j, 0, Komplet) = Color.White
                End If
                If SheetData.aktywne_pasery(i, j, 1) = True Then
                    SheetData.PlacementsF(i, j, 1, Komplet) = 0
                    SheetData.ColorsF(i, j, 1, Komplet) = Color.White
                End If
            Next
        Next

        ' WYKROJNIKI
        ' uchwyty tnace
        For i = 0 To SheetData.aktywne_uchida.GetLength(0) - 1
            For j = 0 To SheetData.aktywne_uchida.GetLength(1) - 1
                If SheetData.aktywne_uchida(i, j, 0) = True Then
                    SheetData.PlacementsG(i, j, 0, Komplet) = 0

                    SheetData.ColorsG(i, j, 0, Komplet) = Color.White
                End If
                If SheetData.aktywne_uchida(i, j, 1) = True Then
                    SheetData.PlacementsG(i, j, 1, Komplet) = 0
                    SheetData.ColorsG(i, j, 1, Komplet) = Color.White
                End If
            Next
        Next

        ' rozstaw_uzytkow
        For i = 0 To SheetData.aktywne_rozstaw.GetLength(0) - 1
            For j = 0 To SheetData.aktywne_rozstaw.GetLength(1) - 1


                'A
                If SheetData.aktywne_rozstaw(i, j, 0) = True Then
                    SheetData.PlacementsH(i, j, 0, Komplet) = 0

                    SheetData.ColorsH(i, j, 0, Komplet) = Color.White
                End If


                If SheetData.aktywne_rozstaw(i, j, 1) = True Then
                    SheetData.PlacementsH(i, j, 1, Komplet) = 0
                    SheetData.ColorsH(i, j, 1, Komplet) = Color.White
                End If

            Next
        Next

    End Sub

#Region "------ WCZYTANIE WYGENEROWANYCH PLIKÓW PDF"


    ''' <summary>
    ''' ShowDialog opens the join form modally, so this handler does not return until that form is
    ''' closed.
    ''' </summary>
    Private Sub ShowFileJoinDialog(d As Object, e As EventArgs) Handles ButtonX_LaczeniePlikow.Click ' WCZYTANIE wygenerowanych PDF
        Form_LaczeniePlikow.ShowDialog()

    End Sub

#End Region


    ' ******************* ZMIANA ARKUSZA
    Private Sub RedrawIfNotBusy(d As Object, e As EventArgs) Handles sb_DodajSummary.ValueChanged

        ' While settings are loading, a change of sb_DodajSummary does nothing. Otherwise it
        ' triggers Rysuj_ctp(False), so a switch value set during loading does not redraw in the
        ' middle of the load.
        If SettingsExporter.IsLoading Then

        Else
            Rysuj_ctp(False)
        End If

    End Sub

End Class
End Namespace
