' Places the file from the currently selected row of DGW_ListaPlikowI into one slot of one of
' eight placement tables held in SheetData, chosen by the index d. When the size-difference option
' is on, the row's two size columns (3 and 4) are first compared against that table's
' FormatX/FormatY pair, and the user can cancel before anything is written. After the write, the
' shared SheetData "Current" fields and TempPDFW/TempPDFH are pointed at the same table's data, so
' code that reads those fields next sees the table that was just edited. Nothing happens when the
' grid has no rows.
#Region "Imported Libraries"

Imports DevComponents.DotNetBar
Imports App.Geometry
Imports KeyHandling
Imports SettingsExport

#End Region

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits Office2007RibbonForm

    ''' <summary>
    ''' ArkY, ArkX and Arkuszowanie are passed unchanged as the first three indexes of the placement
    ''' table, and d (expected 1 to 8) picks the table. For any other d, no branch matches: nothing
    ''' is written and the Current fields keep their previous values.
    ''' </summary>
    Private Sub Wypelnij_pojedyncza_tablice_wzorow(ByVal d As Integer, ByVal ArkY As Integer, ByVal ArkX As Integer, ByVal Arkuszowanie As Integer)

        ' These stay at the Single default of 0 when d is outside 1 to 8. In that case the size
        ' check below compares the file's sizes against 0.
        Dim temp_FormatX As Single
        Dim temp_FormatY As Single

        ' With an empty grid the method returns without warning, writing or changing any Current
        ' field.
        If DGW_ListaPlikowI.RowCount > 0 Then 'musi sie wypelnic na postawie tekstu zsynchronizowanego 

            Dim UstawionyWiersz As Integer

            ' Only the current row is read. Its column 0 supplies the value that is placed, and
            ' columns 3 and 4 supply the two sizes checked below.
            UstawionyWiersz = DGW_ListaPlikowI.CurrentRow.Index


            ' The size warning runs only when this option is on and the layout format is known
            ' (sort mode 2992). Otherwise the file is placed without any check.
            If Form_Opcje.SB_KreatorRoznicaRozmiarow.Value = True AndAlso SheetData.Sortowanie = StringTable.StringTable.LookupString(2992) Then


                ' Picks the FormatX/FormatY pair that belongs to d, using the same numbering 1 to
                ' 8 as the placement branches further down. For example, d = 3 reads FormatX3 and
                ' FormatY3.
                If SheetData.Sortowanie = StringTable.StringTable.LookupString(2992) Then

                    If d = 1 Then
                        temp_FormatX = SheetData.FormatX1
                    End If

                    If d = 1 Then
                        temp_FormatY = SheetData.FormatY1
                    End If


                    If d = 2 Then
                        temp_FormatX = SheetData.FormatX2
                    End If

                    If d = 2 Then
                        temp_FormatY = SheetData.FormatY2
                    End If


                    If d = 3 Then
                        temp_FormatX = SheetData.FormatX3
                    End If

                    If d = 3 Then
                        temp_FormatY = SheetData.FormatY3
                    End If


                    If d = 4 Then
                        temp_FormatX = SheetData.FormatX4
                    End If

                    If d = 4 Then
                        temp_FormatY = SheetData.FormatY4
                    End If


                    If d = 5 Then
                        temp_FormatX = SheetData.FormatX5
                    End If

                    If d = 5 Then
                        temp_FormatY = SheetData.FormatY5
                    End If

                    If d = 6 Then
                        temp_FormatX = SheetData.FormatX6
                    End If

                    If d = 6 Then
                        temp_FormatY = SheetData.FormatY6
                    End If


                    If d = 7 Then
                        temp_FormatX = SheetData.FormatX7
                    End If

                    If d = 7 Then
                        temp_FormatY = SheetData.FormatY7
                    End If


                    If d = 8 Then
                        temp_FormatX = SheetData.FormatX8
                    End If

                    If d = 8 Then
                        temp_FormatY = SheetData.FormatY8
                    End If

                End If

                ' X0 records a mismatch against FormatX and X1 a mismatch against FormatY. Either
                ' flag alone is enough to raise the warning.
                Dim X0, X1 As Boolean

                'sprawdzanie czy nie przekroczono róznicy rozmiarów
                If DGW_ListaPlikowI(3, UstawionyWiersz).Value <= DGW_ListaPlikowI(4, UstawionyWiersz).Value Then

                    ' The branch runs when column 3 is no larger than column 4, so column 3 pairs
                    ' with FormatX and column 4 with FormatY. Example: sizes 210 and 297, format
                    ' 200x297, threshold 5. Then |210-200| = 10 >= 5, so X0 = True. The comparison
                    ' uses >=, so a difference exactly equal to the threshold also counts as a
                    ' mismatch.
                    If Math.Abs(DGW_ListaPlikowI(3, UstawionyWiersz).Value - temp_FormatX) >= Form_Opcje.NUD_RoznicaRozmiarow.Value Then
                        X0 = True
                    Else
                        X0 = False
                    End If

                    ' With the same example, |297-297| = 0 < 5, so X1 = False. X0 alone still
                    ' triggers the warning.
                    If Math.Abs(DGW_ListaPlikowI(4, UstawionyWiersz).Value - temp_FormatY) >= Form_Opcje.NUD_RoznicaRozmiarow.Value Then
                        X1 = True
                    Else
                        X1 = False
                    End If

                Else


                    ' When column 3 is larger than column 4, the pairing is swapped so the larger
                    ' value is checked against FormatY. Example: sizes 297 and 210 against 200x297
                    ' give |297-297| = 0, so X1 = False.
                    If Math.Abs(DGW_ListaPlikowI(3, UstawionyWiersz).Value - temp_FormatY) >= Form_Opcje.NUD_RoznicaRozmiarow.Value Then
                        X1 = True
                    Else
                        X1 = False
                    End If


                    ' Continuing the swapped example, |210-200| = 10 >= 5, so X0 = True. Turning a
                    ' file by 90 degrees therefore gives the same flags as the unturned case.
                    If Math.Abs(DGW_ListaPlikowI(4, UstawionyWiersz).Value - temp_FormatX) >= Form_Opcje.NUD_RoznicaRozmiarow.Value Then
                        X0 = True
                    Else
                        X0 = False
                    End If

                End If


                ' The message and dialog appear only when at least one dimension is off by the
                ' threshold or more. Otherwise the method goes straight to placement without
                ' asking.
                If X0 Or X1 Then

                    ' The message starts from the resource warning text. The details and the
                    ' closing question are appended below.
                    Dim Wiadomosc As String = My.Resources.ResourceStrings.txt_Przynajmniej_jeden_rozmiar_rozny

                    ' The two conditions below are complements of each other, so exactly one of
                    ' them sets this text and it is never left empty when shown.
                    Dim Dodatek As String = ""

                    ' When column 3 is no larger than column 4, the format appears as FormatX x
                    ' FormatY, matching the pairing used in the check above.
                    If DGW_ListaPlikowI(3, UstawionyWiersz).Value <= DGW_ListaPlikowI(4, UstawionyWiersz).Value Then

                        ' The detail line joins Sortowanie, FoldCountHorizontal and looked-up text
                        ' pieces with the format sizes and then the file's own sizes. The file's
                        ' sizes are always shown in column order 3 x 4. VB & concatenation turns
                        ' the numbers into text, and the line ends with two line breaks.
                        Dodatek = SheetData.Sortowanie & ImpositionState.FoldCountHorizontal & StringTable.StringTable.LookupString(43368) & temp_FormatX & "x" & temp_FormatY & StringTable.StringTable.LookupString(144994) & DGW_ListaPlikowI(3, UstawionyWiersz).Value & "x" & DGW_ListaPlikowI(4, UstawionyWiersz).Value & StringTable.StringTable.LookupString(43414) & vbNewLine & vbNewLine

                    End If

                    ' Same as above, except the format is written as FormatY x FormatX. Its order
                    ' then follows the file's orientation, as in the swapped check.
                    If DGW_ListaPlikowI(3, UstawionyWiersz).Value > DGW_ListaPlikowI(4, UstawionyWiersz).Value Then

                        ' Only the order of temp_FormatY and temp_FormatX differs from the other
                        ' branch. The rest of the text is identical, so any change to the wording
                        ' must be made in both places.
                        Dodatek = SheetData.Sortowanie & ImpositionState.FoldCountHorizontal & StringTable.StringTable.LookupString(43368) & temp_FormatY & "x" & temp_FormatX & StringTable.StringTable.LookupString(144994) & DGW_ListaPlikowI(3, UstawionyWiersz).Value & "x" & DGW_ListaPlikowI(4, UstawionyWiersz).Value & StringTable.StringTable.LookupString(43414) & vbNewLine & vbNewLine

                    End If


                    ' Final layout: warning text, a blank line, the details (which end in their
                    ' own blank line), another blank line, then the resource question asking
                    ' whether to place the file anyway.
                    Wiadomosc = Wiadomosc & vbNewLine & vbNewLine & Dodatek & vbNewLine & vbNewLine & My.Resources.ResourceStrings.txtMimo_to_umiescic


                    ' Only a Cancel result stops the method, before any table or Current field is
                    ' touched. Any other result falls through to placement.
                    If SettingsExporter.ShowMessageDialog(Wiadomosc, My.Resources.ResourceStrings.txtOstrzezenie, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "!"c, False) = DialogResult.Cancel Then Exit Sub

                End If

            End If

            ' Each d has its own placement table, in a letter order that does not follow d: 1
            ' writes PlacementsH, 2 G, 3 F, 4 E, 5 D, 6 B, 7 A and 8 C. All related fields use the
            ' same letter.
            If d = 1 Then
                ' With the multi-sheet button off, the value is written only for
                ' ImpositionState.ActiveSheetIndex, and the other sheets keep their existing
                ' entries at this position.
                If Not ButtonX_UzytekWieloarkuszowy.Checked Then
                    SheetData.PlacementsH(ArkY, ArkX, Arkuszowanie, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                End If

                ' With the multi-sheet button on, the same value goes into sheet indexes 1 through
                ' 10 at this position. Index 0, and any index above 10, is not written here.
                If ButtonX_UzytekWieloarkuszowy.Checked Then
                    SheetData.PlacementsH(ArkY, ArkX, Arkuszowanie, 1) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsH(ArkY, ArkX, Arkuszowanie, 2) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsH(ArkY, ArkX, Arkuszowanie, 3) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsH(ArkY, ArkX, Arkuszowanie, 4) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsH(ArkY, ArkX, Arkuszowanie, 5) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsH(ArkY, ArkX, Arkuszowanie, 6) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsH(ArkY, ArkX, Arkuszowanie, 7) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsH(ArkY, ArkX, Arkuszowanie, 8) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsH(ArkY, ArkX, Arkuszowanie, 9) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsH(ArkY, ArkX, Arkuszowanie, 10) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                End If

                ' TempPDFW and TempPDFH take the FManyimpose pair for this d. For d = 1 it is the
                ' pair with no number suffix, and for d = 2 to 8 it is the pair whose suffix
                ' equals d.
                SheetData.TempPDFW = SheetData.FManyimposeX
                SheetData.TempPDFH = SheetData.FManyimposeY

                ' These assignments come after the write above. That ordering ensures that code
                ' reading CurrentPlacements next sees the value just placed.
                SheetData.CurrentPlacements = SheetData.PlacementsH
                SheetData.CurrentPrimaryRotation = SheetData.PrimaryRotationH
                SheetData.CurrentSecondaryRotation = SheetData.SecondaryRotationH

                ' The Current defaults, aux values and orientation are switched together with the
                ' placements and rotations. This keeps every Current field describing the same
                ' table, so none of them is left from a previous d.
                SheetData.CurrentDefaultPrimaryRotation = SheetData.DefaultPrimaryRotationH
                SheetData.CurrentDefaultSecondaryRotation = SheetData.DefaultSecondaryRotationH
                SheetData.CurrentAuxValues = SheetData.AuxValuesH
                SheetData.CurrentOrientation = SheetData.OrientationH
            End If

            ' Same steps as for d = 1, using the G fields and the FManyimpose pair with suffix 2.
            If d = 2 Then
                If Not ButtonX_UzytekWieloarkuszowy.Checked Then
                    SheetData.PlacementsG(ArkY, ArkX, Arkuszowanie, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                End If

                If ButtonX_UzytekWieloarkuszowy.Checked Then
                    SheetData.PlacementsG(ArkY, ArkX, Arkuszowanie, 1) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsG(ArkY, ArkX, Arkuszowanie, 2) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsG(ArkY, ArkX, Arkuszowanie, 3) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsG(ArkY, ArkX, Arkuszowanie, 4) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsG(ArkY, ArkX, Arkuszowanie, 5) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsG(ArkY, ArkX, Arkuszowanie, 6) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsG(ArkY, ArkX, Arkuszowanie, 7) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsG(ArkY, ArkX, Arkuszowanie, 8) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsG(ArkY, ArkX, Arkuszowanie, 9) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsG(ArkY, ArkX, Arkuszowanie, 10) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                End If

                SheetData.TempPDFW = SheetData.FManyimposeX2
                SheetData.TempPDFH = SheetData.FManyimposeY2

                SheetData.CurrentPlacements = SheetData.PlacementsG
                SheetData.CurrentPrimaryRotation = SheetData.PrimaryRotationG
                SheetData.CurrentSecondaryRotation = SheetData.SecondaryRotationG

                SheetData.CurrentDefaultPrimaryRotation = SheetData.DefaultPrimaryRotationG
                SheetData.CurrentDefaultSecondaryRotation = SheetData.DefaultSecondaryRotationG
                SheetData.CurrentAuxValues = SheetData.AuxValuesG
                SheetData.CurrentOrientation = SheetData.OrientationG
            End If

            ' Same steps, using the F fields and the FManyimpose pair with suffix 3.
            If d = 3 Then
                If Not ButtonX_UzytekWieloarkuszowy.Checked Then
                    SheetData.PlacementsF(ArkY, ArkX, Arkuszowanie, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                End If

                If ButtonX_UzytekWieloarkuszowy.Checked Then
                    SheetData.PlacementsF(ArkY, ArkX, Arkuszowanie, 1) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsF(ArkY, ArkX, Arkuszowanie, 2) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsF(ArkY, ArkX, Arkuszowanie, 3) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsF(ArkY, ArkX, Arkuszowanie, 4) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsF(ArkY, ArkX, Arkuszowanie, 5) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsF(ArkY, ArkX, Arkuszowanie, 6) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsF(ArkY, ArkX, Arkuszowanie, 7) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsF(ArkY, ArkX, Arkuszowanie, 8) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsF(ArkY, ArkX, Arkuszowanie, 9) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsF(ArkY, ArkX, Arkuszowanie, 10) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                End If

                SheetData.TempPDFW = SheetData.FManyimposeX3
                SheetData.TempPDFH = SheetData.FManyimposeY3

                SheetData.CurrentPlacements = SheetData.PlacementsF
                SheetData.CurrentPrimaryRotation = SheetData.PrimaryRotationF
                SheetData.CurrentSecondaryRotation = SheetData.SecondaryRotationF

                SheetData.CurrentDefaultPrimaryRotation = SheetData.DefaultPrimaryRotationF
                SheetData.CurrentDefaultSecondaryRotation = SheetData.DefaultSecondaryRotationF
                SheetData.CurrentAuxValues = SheetData.AuxValuesF
                SheetData.CurrentOrientation = SheetData.OrientationF
            End If

            ' Same steps, using the E fields and the FManyimpose pair with suffix 4.
            If d = 4 Then
                If Not ButtonX_UzytekWieloarkuszowy.Checked Then
                    SheetData.PlacementsE(ArkY, ArkX, Arkuszowanie, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                End If

                If ButtonX_UzytekWieloarkuszowy.Checked Then
                    SheetData.PlacementsE(ArkY, ArkX, Arkuszowanie, 1) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsE(ArkY, ArkX, Arkuszowanie, 2) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsE(ArkY, ArkX, Arkuszowanie, 3) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsE(ArkY, ArkX, Arkuszowanie, 4) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsE(ArkY, ArkX, Arkuszowanie, 5) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsE(ArkY, ArkX, Arkuszowanie, 6) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsE(ArkY, ArkX, Arkuszowanie, 7) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsE(ArkY, ArkX, Arkuszowanie, 8) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsE(ArkY, ArkX, Arkuszowanie, 9) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsE(ArkY, ArkX, Arkuszowanie, 10) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                End If

                SheetData.TempPDFW = SheetData.FManyimposeX4
                SheetData.TempPDFH = SheetData.FManyimposeY4

                SheetData.CurrentPlacements = SheetData.PlacementsE
                SheetData.CurrentPrimaryRotation = SheetData.PrimaryRotationE
                SheetData.CurrentSecondaryRotation = SheetData.SecondaryRotationE

                SheetData.CurrentDefaultPrimaryRotation = SheetData.DefaultPrimaryRotationE
                SheetData.CurrentDefaultSecondaryRotation = SheetData.DefaultSecondaryRotationE
                SheetData.CurrentAuxValues = SheetData.AuxValuesE
                SheetData.CurrentOrientation = SheetData.OrientationE
            End If

            ' Same steps, using the D fields and the FManyimpose pair with suffix 5.
            If d = 5 Then
                If Not ButtonX_UzytekWieloarkuszowy.Checked Then
                    SheetData.PlacementsD(ArkY, ArkX, Arkuszowanie, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                End If

                If ButtonX_UzytekWieloarkuszowy.Checked Then
                    SheetData.PlacementsD(ArkY, ArkX, Arkuszowanie, 1) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsD(ArkY, ArkX, Arkuszowanie, 2) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsD(ArkY, ArkX, Arkuszowanie, 3) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsD(ArkY, ArkX, Arkuszowanie, 4) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsD(ArkY, ArkX, Arkuszowanie, 5) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsD(ArkY, ArkX, Arkuszowanie, 6) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsD(ArkY, ArkX, Arkuszowanie, 7) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsD(ArkY, ArkX, Arkuszowanie, 8) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsD(ArkY, ArkX, Arkuszowanie, 9) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsD(ArkY, ArkX, Arkuszowanie, 10) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                End If

                SheetData.TempPDFW = SheetData.FManyimposeX5
                SheetData.TempPDFH = SheetData.FManyimposeY5

                SheetData.CurrentPlacements = SheetData.PlacementsD
                SheetData.CurrentPrimaryRotation = SheetData.PrimaryRotationD
                SheetData.CurrentSecondaryRotation = SheetData.SecondaryRotationD

                SheetData.CurrentDefaultPrimaryRotation = SheetData.DefaultPrimaryRotationD
                SheetData.CurrentDefaultSecondaryRotation = SheetData.DefaultSecondaryRotationD
                SheetData.CurrentAuxValues = SheetData.AuxValuesD
                SheetData.CurrentOrientation = SheetData.OrientationD
            End If

            ' For d = 6 the letter is B, not F. The same steps run with the B fields and the
            ' FManyimpose pair with suffix 6.
            If d = 6 Then
                If Not ButtonX_UzytekWieloarkuszowy.Checked Then
                    SheetData.PlacementsB(ArkY, ArkX, Arkuszowanie, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                End If

                If ButtonX_UzytekWieloarkuszowy.Checked Then
                    SheetData.PlacementsB(ArkY, ArkX, Arkuszowanie, 1) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsB(ArkY, ArkX, Arkuszowanie, 2) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsB(ArkY, ArkX, Arkuszowanie, 3) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsB(ArkY, ArkX, Arkuszowanie, 4) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsB(ArkY, ArkX, Arkuszowanie, 5) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsB(ArkY, ArkX, Arkuszowanie, 6) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsB(ArkY, ArkX, Arkuszowanie, 7) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsB(ArkY, ArkX, Arkuszowanie, 8) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsB(ArkY, ArkX, Arkuszowanie, 9) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsB(ArkY, ArkX, Arkuszowanie, 10) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                End If

                SheetData.TempPDFW = SheetData.FManyimposeX6
                SheetData.TempPDFH = SheetData.FManyimposeY6

                SheetData.CurrentPlacements = SheetData.PlacementsB
                SheetData.CurrentPrimaryRotation = SheetData.PrimaryRotationB
                SheetData.CurrentSecondaryRotation = SheetData.SecondaryRotationB

                SheetData.CurrentDefaultPrimaryRotation = SheetData.DefaultPrimaryRotationB
                SheetData.CurrentDefaultSecondaryRotation = SheetData.DefaultSecondaryRotationB
                SheetData.CurrentAuxValues = SheetData.AuxValuesB
                SheetData.CurrentOrientation = SheetData.OrientationB
            End If

            ' For d = 7 the letter is A. The same steps run with the A fields and the FManyimpose
            ' pair with suffix 7.
            If d = 7 Then
                If Not ButtonX_UzytekWieloarkuszowy.Checked Then
                    SheetData.PlacementsA(ArkY, ArkX, Arkuszowanie, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                End If

                If ButtonX_UzytekWieloarkuszowy.Checked Then
                    SheetData.PlacementsA(ArkY, ArkX, Arkuszowanie, 1) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsA(ArkY, ArkX, Arkuszowanie, 2) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsA(ArkY, ArkX, Arkuszowanie, 3) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsA(ArkY, ArkX, Arkuszowanie, 4) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsA(ArkY, ArkX, Arkuszowanie, 5) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsA(ArkY, ArkX, Arkuszowanie, 6) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsA(ArkY, ArkX, Arkuszowanie, 7) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsA(ArkY, ArkX, Arkuszowanie, 8) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsA(ArkY, ArkX, Arkuszowanie, 9) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsA(ArkY, ArkX, Arkuszowanie, 10) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                End If

                SheetData.TempPDFW = SheetData.FManyimposeX7
                SheetData.TempPDFH = SheetData.FManyimposeY7

                SheetData.CurrentPlacements = SheetData.PlacementsA
                SheetData.CurrentPrimaryRotation = SheetData.PrimaryRotationA
                SheetData.CurrentSecondaryRotation = SheetData.SecondaryRotationA

                SheetData.CurrentDefaultPrimaryRotation = SheetData.DefaultPrimaryRotationA
                SheetData.CurrentDefaultSecondaryRotation = SheetData.DefaultSecondaryRotationA
                SheetData.CurrentAuxValues = SheetData.AuxValuesA
                SheetData.CurrentOrientation = SheetData.OrientationA
            End If

            ' For d = 8 the letter is C. The same steps run with the C fields and the FManyimpose
            ' pair with suffix 8.
            If d = 8 Then
                If Not ButtonX_UzytekWieloarkuszowy.Checked Then
                    SheetData.PlacementsC(ArkY, ArkX, Arkuszowanie, ImpositionState.ActiveSheetIndex) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                End If

                If ButtonX_UzytekWieloarkuszowy.Checked Then
                    SheetData.PlacementsC(ArkY, ArkX, Arkuszowanie, 1) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsC(ArkY, ArkX, Arkuszowanie, 2) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsC(ArkY, ArkX, Arkuszowanie, 3) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsC(ArkY, ArkX, Arkuszowanie, 4) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsC(ArkY, ArkX, Arkuszowanie, 5) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsC(ArkY, ArkX, Arkuszowanie, 6) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsC(ArkY, ArkX, Arkuszowanie, 7) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsC(ArkY, ArkX, Arkuszowanie, 8) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsC(ArkY, ArkX, Arkuszowanie, 9) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                    SheetData.PlacementsC(ArkY, ArkX, Arkuszowanie, 10) = DGW_ListaPlikowI(0, UstawionyWiersz).Value
                End If


                ' Temp sizes for table C come from the pair with suffix 8. When adding or
                ' renumbering tables, keep the d number, the letter, the format pair and the
                ' FManyimpose pair aligned in every branch.
                SheetData.TempPDFW = SheetData.FManyimposeX8
                SheetData.TempPDFH = SheetData.FManyimposeY8

                ' This is the last branch. The Current fields end up describing table C, and they
                ' stay that way until this method or other code switches them again.
                SheetData.CurrentPlacements = SheetData.PlacementsC
                SheetData.CurrentPrimaryRotation = SheetData.PrimaryRotationC
                SheetData.CurrentSecondaryRotation = SheetData.SecondaryRotationC

                SheetData.CurrentDefaultPrimaryRotation = SheetData.DefaultPrimaryRotationC
                SheetData.CurrentDefaultSecondaryRotation = SheetData.DefaultSecondaryRotationC
                SheetData.CurrentAuxValues = SheetData.AuxValuesC
                SheetData.CurrentOrientation = SheetData.OrientationC
            End If
        End If

    End Sub


End Class
End Namespace
