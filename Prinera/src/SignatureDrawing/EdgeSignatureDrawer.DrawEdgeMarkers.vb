' Places a glue strip and signature marks for one layout cell, with all choices driven by the
' controls on the Znaczniki_Sygnatura form. A column index up to and including
' LayoutCalculator.ItemCount gets a glue strip, and a column beyond it gets nothing at all. The
' edge toggle sb_SygnaturaNaKrawedzi picks between one DrawSignatureMark call rotated by 90 and a
' set of AddSignatureMarks calls, whose number depends on which of three radio buttons is checked.
' The last column (ColumnIndex equal to ItemCount) repeats the ordinary calls but subtracts
' LayoutCalculator.ExtraSheets from the first index. All inputs besides the parameters come from
' the form's default instance and the shared LayoutCalculator and SettingsExporter members, so
' these must hold their values before the call.
Imports Imposition
Imports SettingsExport

Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

    ''' <summary>
    ''' Maps the cell to two indices for the drawing helpers. The first is (ColumnIndex - 1) * 2
    ''' plus 1 or 2, so each column owns two consecutive values. The second is RowIndex * 2 + Sheet.
    ''' For ColumnIndex 3, RowIndex 1 and Sheet 1 the indices are 5 or 6, and 3. A ColumnIndex of 0
    ''' still takes the ordinary branch and yields -1 or 0. Nothing is returned; all output comes
    ''' from the called routines.
    ''' </summary>
    Public Sub DrawEdgeMarkers(ByVal ColumnIndex As Integer, ByVal RowIndex As Integer, ByVal Sheet As Integer)

        ' The two tests are mutually exclusive, so the glue strip is drawn exactly once, with the
        ' same arguments, for any column up to ItemCount. A ColumnIndex above ItemCount skips it
        ' and every later block too, because each block tests only these two conditions.
        If ColumnIndex < LayoutCalculator.ItemCount Then DrawGlueStrip(3, 2, 0)
        If ColumnIndex = LayoutCalculator.ItemCount Then DrawGlueStrip(3, 2, 0)

        'ZAPIS 15 POZIOMO-----------------------------------------------------------------------
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then

            'ZAPIS WARTOŚCI NORMALNEJ------------------------------------------------------------
            If ColumnIndex < LayoutCalculator.ItemCount Then

                ' With the edge toggle off, each cell gets a single mark with zero offsets and
                ' rotation 90, and the radio buttons are not read in this branch. For example,
                ' ColumnIndex 2, RowIndex 0 and Sheet 2 give indices 3 and 2.
                DrawSignatureMark((ColumnIndex - 1) * 2 + 1, RowIndex * 2 + Sheet, 3, 2, False,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If

            ' The last column has its own test so that its first index can be shifted back by
            ' ExtraSheets.
            If ColumnIndex = LayoutCalculator.ItemCount Then

                ' With ItemCount 4 and ExtraSheets 1, ColumnIndex 4 gives (4 - 1) * 2 + 1 - 1 = 6
                ' instead of 7. With ExtraSheets 0 this equals the ordinary formula. If
                ' ExtraSheets exceeds the unshifted index, a zero or negative value is passed on
                ' unchecked.
                DrawSignatureMark((ColumnIndex - 1) * 2 + 1 - LayoutCalculator.ExtraSheets, RowIndex * 2 + Sheet, 3, 2, False,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If
            'KONIEC ZAPISU WARTOSCI NORMALNEJ----------------------------------------------------

        End If
        'KONIEC ZAPIS 15 POZIOMO--------------------------------------------------------------


        'ZAPIS POWTÓRZON NA WEWNĘTRZNYM MARGINESIE-------------------------------------------
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then     'KONTROLUJE ZAPIS WEWNĘTRZNY-POWTÓRZENIE NA KAŻDYM ARKUSZU DLA WARSTW I GILOTYNY.

            'SAMA KOLUMNA=ARKUSZ(NUP) TUTAJ ZAPISUJE WITP-WITL-WARSTWY I POCZĄTKI GILOTYNY.
            If ColumnIndex < LayoutCalculator.ItemCount Then

                'SG------------------------------------------------------------------------------------
                'POZIOMO=1/POZIONOM=1-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    ' With the edge toggle on, each enabled group makes four calls that differ
                    ' only in the third argument, 1 to 4, while the fifth argument alternates
                    ' True, False, True, False. This RadioSg group uses the odd index of the
                    ' column pair, 1 as the fourth argument, a vertical offset of minus half
                    ' StripHeightLimit and rotation 180. It runs when RadioSg or RadioSgd is
                    ' checked.
                    AddSignatureMarks((ColumnIndex - 1) * 2 + 1, RowIndex * 2 + Sheet, 1, 1, True,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, -1 * (SettingsExporter.StripHeightLimit / 2), 180)
                End If
                'POZIOMO=1/POZIONOM=2-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    ' Same odd index, offset and rotation as the previous call. Only the third
                    ' argument and the alternating flag change.
                    AddSignatureMarks((ColumnIndex - 1) * 2 + 1, RowIndex * 2 + Sheet, 2, 1, False,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, -1 * (SettingsExporter.StripHeightLimit / 2), 180)
                End If
                'POZIOMO=1/POZIONOM=3-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    AddSignatureMarks((ColumnIndex - 1) * 2 + 1, RowIndex * 2 + Sheet, 3, 1, True,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, -1 * (SettingsExporter.StripHeightLimit / 2), 180)
                End If
                'POZIOMO=1/POZIONOM=4-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    ' Fourth call of the group. Together the four calls cover third-argument
                    ' values 1 through 4 in order.
                    AddSignatureMarks((ColumnIndex - 1) * 2 + 1, RowIndex * 2 + Sheet, 4, 1, False,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, -1 * (SettingsExporter.StripHeightLimit / 2), 180)
                End If


                'SD------------------------------------------------------------------------------------
                'POZIOMO=1/PIONOWO=1-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    ' The RadioSd group runs when RadioSd or RadioSgd is checked. With RadioSgd
                    ' both groups fire and the cell receives sixteen calls instead of eight. If
                    ' none of the three radios is checked, no marks are added at all. Here the
                    ' fourth argument is 0, and both offset and rotation are zero.
                    AddSignatureMarks((ColumnIndex - 1) * 2 + 1, RowIndex * 2 + Sheet, 1, 0, True,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                'POZIOMO=1/PIONOWO=2-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    ' Same settings as the previous call, with third argument 2 and the flag
                    ' False.
                    AddSignatureMarks((ColumnIndex - 1) * 2 + 1, RowIndex * 2 + Sheet, 2, 0, False,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                'POZIOMO=1/PIONOWO=3-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    AddSignatureMarks((ColumnIndex - 1) * 2 + 1, RowIndex * 2 + Sheet, 3, 0, True,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                'POZIOMO=1/PIONOWO=4-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    AddSignatureMarks((ColumnIndex - 1) * 2 + 1, RowIndex * 2 + Sheet, 4, 0, False,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If


                'SG------------------------------------------------------------------------------------
                'POZIOMO=2/POZIONOM=1-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    ' The even index, (ColumnIndex - 1) * 2 + 2, gets mirrored RadioSg settings:
                    ' plus half StripHeightLimit and rotation 0, instead of minus half and 180.
                    ' Because "/" in VB is not integer division, an odd StripHeightLimit such as 7
                    ' gives offsets of 3.5 and -3.5 rather than truncated values.
                    AddSignatureMarks((ColumnIndex - 1) * 2 + 2, RowIndex * 2 + Sheet, 1, 1, True,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2, 0)
                End If
                'POZIOMO=2/POZIONOM=2-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    ' Same even index and offset as the previous call, with third argument 2 and
                    ' the flag False.
                    AddSignatureMarks((ColumnIndex - 1) * 2 + 2, RowIndex * 2 + Sheet, 2, 1, False,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2, 0)
                End If
                'POZIOMO=2/POZIONOM=3-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    AddSignatureMarks((ColumnIndex - 1) * 2 + 2, RowIndex * 2 + Sheet, 3, 1, True,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2, 0)
                End If
                'POZIOMO=2/POZIONOM=4-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    AddSignatureMarks((ColumnIndex - 1) * 2 + 2, RowIndex * 2 + Sheet, 4, 1, False,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2, 0)
                End If


                'SD------------------------------------------------------------------------------------
                'POZIOMO=2/PIONOWO=1-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    ' For the even index, the RadioSd group passes 2 as the fourth argument and
                    ' rotation 180, where the odd index used 0 and rotation 0. Offsets stay at
                    ' zero.
                    AddSignatureMarks((ColumnIndex - 1) * 2 + 2, RowIndex * 2 + Sheet, 1, 2, True,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                'POZIOMO=2/PIONOWO=2-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    ' Same as the previous call except for third argument 2 and the flag False.
                    AddSignatureMarks((ColumnIndex - 1) * 2 + 2, RowIndex * 2 + Sheet, 2, 2, False,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                'POZIOMO=2/PIONOWO=3-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    AddSignatureMarks((ColumnIndex - 1) * 2 + 2, RowIndex * 2 + Sheet, 3, 2, True,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                'POZIOMO=2/PIONOWO=4-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    ' Last call of the non-last-column branch. The sixteen possible calls run in
                    ' this order: RadioSg odd, RadioSd odd, RadioSg even, RadioSd even.
                    AddSignatureMarks((ColumnIndex - 1) * 2 + 2, RowIndex * 2 + Sheet, 4, 2, False,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If

            End If


            ' The last-column block repeats the same sixteen calls with identical flags, offsets
            ' and rotations. The only change is that ExtraSheets is subtracted from both the odd
            ' and the even index.
            If ColumnIndex = LayoutCalculator.ItemCount Then

                'SG------------------------------------------------------------------------------------
                'POZIOMO=1/POZIONOM=1-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    ' With ItemCount 3 and ExtraSheets 2, ColumnIndex 3 gives an odd index of (3 -
                    ' 1) * 2 + 1 - 2 = 3 and an even index of 4. These are the same values column
                    ' 2 uses, so the two columns address the same pair.
                    AddSignatureMarks((ColumnIndex - 1) * 2 + 1 - LayoutCalculator.ExtraSheets, RowIndex * 2 + Sheet, 1, 1, True,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, -1 * (SettingsExporter.StripHeightLimit / 2), 180)
                End If
                'POZIOMO=1/POZIONOM=2-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    ' Same shifted odd index, negative offset and rotation 180, with third
                    ' argument 2.
                    AddSignatureMarks((ColumnIndex - 1) * 2 + 1 - LayoutCalculator.ExtraSheets, RowIndex * 2 + Sheet, 2, 1, False,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, -1 * (SettingsExporter.StripHeightLimit / 2), 180)
                End If
                'POZIOMO=1/POZIONOM=3-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    AddSignatureMarks((ColumnIndex - 1) * 2 + 1 - LayoutCalculator.ExtraSheets, RowIndex * 2 + Sheet, 3, 1, True,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, -1 * (SettingsExporter.StripHeightLimit / 2), 180)
                End If
                'POZIOMO=1/POZIONOM=4-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    AddSignatureMarks((ColumnIndex - 1) * 2 + 1 - LayoutCalculator.ExtraSheets, RowIndex * 2 + Sheet, 4, 1, False,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, -1 * (SettingsExporter.StripHeightLimit / 2), 180)
                End If


                'SD------------------------------------------------------------------------------------
                'POZIOMO=1/PIONOWO=1-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    ' RadioSd odd-index calls for the last column. As in the ordinary branch, the
                    ' fourth argument is 0 and there is no offset or rotation.
                    AddSignatureMarks((ColumnIndex - 1) * 2 + 1 - LayoutCalculator.ExtraSheets, RowIndex * 2 + Sheet, 1, 0, True,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                'POZIOMO=1/PIONOWO=2-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    ' Third argument 2, flag False; otherwise identical to the previous call.
                    AddSignatureMarks((ColumnIndex - 1) * 2 + 1 - LayoutCalculator.ExtraSheets, RowIndex * 2 + Sheet, 2, 0, False,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                'POZIOMO=1/PIONOWO=3-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    AddSignatureMarks((ColumnIndex - 1) * 2 + 1 - LayoutCalculator.ExtraSheets, RowIndex * 2 + Sheet, 3, 0, True,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                'POZIOMO=1/PIONOWO=4-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    AddSignatureMarks((ColumnIndex - 1) * 2 + 1 - LayoutCalculator.ExtraSheets, RowIndex * 2 + Sheet, 4, 0, False,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If


                'SG------------------------------------------------------------------------------------
                'POZIOMO=2/POZIONOM=1-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    ' Even index for the last column is (ColumnIndex - 1) * 2 + 2 - ExtraSheets;
                    ' with ItemCount 4 and ExtraSheets 1 this is 7. The offset is plus half
                    ' StripHeightLimit and the rotation is 0.
                    AddSignatureMarks((ColumnIndex - 1) * 2 + 2 - LayoutCalculator.ExtraSheets, RowIndex * 2 + Sheet, 1, 1, True,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2, 0)
                End If
                'POZIOMO=2/POZIONOM=2-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    ' Same shifted even index and positive offset as the previous call, with third
                    ' argument 2 and the flag False.
                    AddSignatureMarks((ColumnIndex - 1) * 2 + 2 - LayoutCalculator.ExtraSheets, RowIndex * 2 + Sheet, 2, 1, False,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2, 0)
                End If
                'POZIOMO=2/POZIONOM=3-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    ' Third argument 3 with the flag True, continuing the alternation.
                    AddSignatureMarks((ColumnIndex - 1) * 2 + 2 - LayoutCalculator.ExtraSheets, RowIndex * 2 + Sheet, 3, 1, True,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2, 0)
                End If
                'POZIOMO=2/POZIONOM=4-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    AddSignatureMarks((ColumnIndex - 1) * 2 + 2 - LayoutCalculator.ExtraSheets, RowIndex * 2 + Sheet, 4, 1, False,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2, 0)
                End If


                'SD------------------------------------------------------------------------------------
                'POZIOMO=2/PIONOWO=1-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    ' RadioSd even-index calls for the last column use 2 as the fourth argument
                    ' and rotation 180, matching the non-last branch.
                    AddSignatureMarks((ColumnIndex - 1) * 2 + 2 - LayoutCalculator.ExtraSheets, RowIndex * 2 + Sheet, 1, 2, True,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                'POZIOMO=2/PIONOWO=2-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    ' Same shifted even index and rotation 180, with third argument 2 and the flag
                    ' False.
                    AddSignatureMarks((ColumnIndex - 1) * 2 + 2 - LayoutCalculator.ExtraSheets, RowIndex * 2 + Sheet, 2, 2, False,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                'POZIOMO=2/PIONOWO=3-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    AddSignatureMarks((ColumnIndex - 1) * 2 + 2 - LayoutCalculator.ExtraSheets, RowIndex * 2 + Sheet, 3, 2, True,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                'POZIOMO=2/PIONOWO=4-----------------------------------------------------------------------
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    ' Final call. After it the method returns, so in edge mode the glue strip
                    ' drawn at the start is the only output that does not depend on the radio
                    ' buttons.
                    AddSignatureMarks((ColumnIndex - 1) * 2 + 2 - LayoutCalculator.ExtraSheets, RowIndex * 2 + Sheet, 4, 2, False,
                                    My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If

            End If
            'KONIEC ZAPISU WARTOSCI WEWNĘTRZNEJ----------------------------------------------------

        End If
        'KONIEC ZAPISU  POWTÓRZON NA WEWNĘTRZNYM MARGINESIE------------------------------------


    End Sub

End Module
End Namespace
