' Draws the edge marks for one item in one row of the sheet grid: a glue strip, then either one
' rectangle mark or a set of signature stripes and notches. Which of these appear depends on the
' selected brand and on switches and radio buttons on the signature settings form. Item index d
' picks a column pair, (d-1)*2+1 and (d-1)*2+2, and e*2+i picks the row, so d = 3, e = 1, i = 0
' addresses columns 5 and 6 in row 2. All drawing is passed on to DrawGlueStrip, DrawSignatureMark
' and DrawSignatureStripe, and the method keeps no state between calls.
Imports SettingsExport
Imports Imposition
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

    ''' <summary>
    ''' Brand and options are read from the forms on every call, so they must already hold the
    ''' wanted settings. d is compared directly with LayoutCalculator.ItemCount: d = ItemCount is
    ''' the last item, and with d = 1 the columns are 1 and 2. If d is greater than ItemCount, or
    ''' the brand matches neither BrandB nor BrandC, the method draws nothing.
    ''' </summary>
    Public Sub DrawEdgeSignatures2(ByVal d As Integer, ByVal e As Integer, i As Integer)

        'KRZYŻYKI DO CIĘCIA SZYTEGO PRZELOTU
        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then 'Rameczki na markach nie potrzebują Sygnatury
            ' Both BrandB branches make the same glue-strip call, so every d up to ItemCount gets
            ' DrawGlueStrip(1, 1, 0) exactly once; the split on d changes nothing in this block.
            If d < LayoutCalculator.ItemCount Then
                ' zaczep â zaczep
                DrawGlueStrip(1, 1, 0)
            End If
            ' The two tests on d exclude each other, so one call never draws the strip twice.
            If d = LayoutCalculator.ItemCount Then
                ' zaczep â zaczep
                DrawGlueStrip(1, 1, 0)
            End If
        End If
        ' BrandC passes 3, 2 where BrandB passes 1, 1. The same pairs appear in every later
        ' DrawSignatureMark and DrawSignatureStripe call for each brand, so a brand's pair has to
        ' be changed in all of its calls together.
        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
            ' Same pattern as for BrandB: any d up to ItemCount gets this one strip.
            If d < LayoutCalculator.ItemCount Then
                ' zaczep â zaczep
                DrawGlueStrip(3, 2, 0)
            End If
            If d = LayoutCalculator.ItemCount Then
                ' zaczep â zaczep
                DrawGlueStrip(3, 2, 0)
            End If
        End If



        '3a. 1. Sygnatury kolorystyczne i nacinacze
        'SYGNATURA LEWO PRAWO--------------------------------------------------------------------------------------------




        'RECTANGLE
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
            ' This block runs only when the edge-signature switch is off, and the stripe section
            ' below needs it on. So a cell gets either this rectangle or stripes, never both. The
            ' rectangle uses only the item's second column, (d-1)*2+2.
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                ' Example: d = 2, e = 1, i = 0 places the mark in column 4, row 2.
                If d < LayoutCalculator.ItemCount Then
                    ' marka lewa nie ma Sygnatury
                    DrawSignatureMark((d - 1) * 2 + 2, e * 2 + i, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                ' On the last item the rectangle moves left by ExtraSheets, as the stripes do. With
                ' d = ItemCount = 4 it lands in column 8 when ExtraSheets = 0 and in column 7 when
                ' ExtraSheets = 1.
                If d = LayoutCalculator.ItemCount Then
                    'marka prawa
                    DrawSignatureMark((d - 1) * 2 + 2 - LayoutCalculator.ExtraSheets, e * 2 + i, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
            End If
            ' For BrandC the rectangle uses the same columns as for BrandB. Only the pair 3, 2 and
            ' the False flag differ.
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                If d < LayoutCalculator.ItemCount Then
                    ' With d = 1 the mark lands in column 2, the second column of the first item.
                    DrawSignatureMark((d - 1) * 2 + 2, e * 2 + i, 3, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                ' The shift by ExtraSheets on the last item is the same as for BrandB; only the
                ' brand arguments change.
                If d = LayoutCalculator.ItemCount Then
                    ' With ItemCount = 3 and ExtraSheets = 2 this gives column 4, the same column
                    ' that item 2 uses.
                    DrawSignatureMark((d - 1) * 2 + 2 - LayoutCalculator.ExtraSheets, e * 2 + i, 3, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
            End If
        End If


        'SYGNATURY
        If Znaczniki_Sygnatura.sb_KrawedzieNaParzystych.Value = True Then
            ' Both switches must be on. If KrawedzieNaParzystych is off while the edge-signature
            ' switch is on, no stripes are drawn, and the rectangle block above is skipped as
            ' well, so only the glue strip remains.
            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then


                ' BrandB layout: the item's first column gets Sg stripes offset by
                ' -StripHeightLimit/2, and the second column gets them offset by
                ' +StripHeightLimit/2. With StripHeightLimit = 8 that is -4 and +4. Notches use no
                ' offset and pass 0 in the first column and 2 in the second. The Sg stripes pass 1
                ' in both columns.
                If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                    ' RadioSgd enables both groups, RadioSg only the stripe groups, and RadioSd
                    ' only the notch groups. If none of the three is checked, the item gets no
                    ' stripes at all.
                    If d < LayoutCalculator.ItemCount Then
                        ' marka lewa 
                        'SYGNATURA
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            'BO SG, SGD
                            DrawSignatureStripe((d - 1) * 2 + 1, e * 2 + i, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExporter.StripHeightLimit / 2)
                        End If
                        ' Each call repeats the same radio test on controls that do not change
                        ' between the calls. So the four calls of a group always run together or
                        ' not at all.
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Across a group the third argument goes 1, 2, 3, 4 and the flag
                            ' alternates True, False, True, False. Every group in this method
                            ' keeps that pattern.
                            DrawSignatureStripe((d - 1) * 2 + 1, e * 2 + i, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExporter.StripHeightLimit / 2)
                        End If
                        ' Third stripe of the first-column Sg group. Only the third argument and
                        ' flag differ from the neighbouring calls.
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' With d = 2, e = 1, i = 1 this stripe goes to column 3, row 3.
                            DrawSignatureStripe((d - 1) * 2 + 1, e * 2 + i, 3, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExporter.StripHeightLimit / 2)
                        End If
                        ' Last Sg stripe of the first column. After this call the first column has
                        ' all four of its offset stripes.
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' All four first-column stripes share the same negative vertical
                            ' offset.
                            DrawSignatureStripe((d - 1) * 2 + 1, e * 2 + i, 4, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExporter.StripHeightLimit / 2)
                        End If

                        'DRUK 2

                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            'To są nacinacze 
                            DrawSignatureStripe((d - 1) * 2 + 1, e * 2 + i, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                        ' Unlike the Sg stripes above, the first-column notches use no vertical
                        ' offset and pass 0 as the fourth argument.
                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Second notch, with the same column and row as the others in this
                            ' group.
                            DrawSignatureStripe((d - 1) * 2 + 1, e * 2 + i, 2, 0, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                        ' Third notch, flag True as in the matching stripe call.
                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Third argument 3, matching the third Sg stripe in this column.
                            DrawSignatureStripe((d - 1) * 2 + 1, e * 2 + i, 3, 0, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                        ' Fourth notch of the first column; the second column follows below.
                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' With d = 2 all notches of this group sit in column 3.
                            DrawSignatureStripe((d - 1) * 2 + 1, e * 2 + i, 4, 0, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If

                        'SYGNATURA
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            'BO SG, SGD
                            DrawSignatureStripe((d - 1) * 2 + 2, e * 2 + i, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2)
                        End If
                        ' The second column mirrors the first with a positive offset. With d = 2
                        ' these stripes go to column 4, and with StripHeightLimit = 8 they sit 4
                        ' units the other way from those in column 3.
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Second stripe in the second column, flag False.
                            DrawSignatureStripe((d - 1) * 2 + 2, e * 2 + i, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2)
                        End If
                        ' Third stripe, same offset as the rest of this group.
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Third argument 3, flag True, as in the first column.
                            DrawSignatureStripe((d - 1) * 2 + 2, e * 2 + i, 3, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2)
                        End If
                        ' Last Sg stripe of the second column.
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' This completes the positive-offset group. Both columns now hold four
                            ' Sg stripes.
                            DrawSignatureStripe((d - 1) * 2 + 2, e * 2 + i, 4, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2)
                        End If

                        'DRUK 2

                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            'To są nacinacze
                            DrawSignatureStripe((d - 1) * 2 + 2, e * 2 + i, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                        ' The second-column notches pass 2 where the first-column notches pass 0.
                        ' That value is the only thing that tells the two notch groups apart,
                        ' apart from the column.
                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Second notch of the second column.
                            DrawSignatureStripe((d - 1) * 2 + 2, e * 2 + i, 2, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                        ' Third notch, flag True.
                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Third argument 3, fourth argument 2.
                            DrawSignatureStripe((d - 1) * 2 + 2, e * 2 + i, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                        ' Last notch for a non-last BrandB item.
                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' With d = 2 this lands in column 4.
                            DrawSignatureStripe((d - 1) * 2 + 2, e * 2 + i, 4, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                    End If
                    ' For the last item every stripe and notch column moves left by ExtraSheets,
                    ' as the rectangle mark does. With d = ItemCount = 4 and ExtraSheets
                    ' = 1 the two columns become 6 and 7 instead of 7 and 8. With ExtraSheets = 0
                    ' they stay at 7 and 8.
                    If d = LayoutCalculator.ItemCount Then
                        'marka prawa
                        'SYGNATURA

                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            'BO SG, SGD
                            DrawSignatureStripe((d - 1) * 2 + 1 - LayoutCalculator.ExtraSheets, e * 2 + i, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExporter.StripHeightLimit / 2)
                        End If


                        ' Apart from subtracting ExtraSheets from the column, the last-item calls
                        ' repeat the non-last ones argument for argument. With ItemCount = 3 and
                        ' ExtraSheets = 0 these first-column stripes go to column 5.
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Same negative offset as for non-last items.
                            DrawSignatureStripe((d - 1) * 2 + 1 - LayoutCalculator.ExtraSheets, e * 2 + i, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExporter.StripHeightLimit / 2)
                        End If
                        ' Third shifted stripe of the first column.
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' With ItemCount = 3 and ExtraSheets = 2 the column is 3, the same
                            ' first column that item 2 uses.
                            DrawSignatureStripe((d - 1) * 2 + 1 - LayoutCalculator.ExtraSheets, e * 2 + i, 3, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExporter.StripHeightLimit / 2)
                        End If
                        ' Last negative-offset stripe of the last item.
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Keeps the 1..4 and True/False pattern of the non-last calls.
                            DrawSignatureStripe((d - 1) * 2 + 1 - LayoutCalculator.ExtraSheets, e * 2 + i, 4, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExporter.StripHeightLimit / 2)
                        End If

                        'DRUK 2

                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            'To są nacinacze 
                            DrawSignatureStripe((d - 1) * 2 + 1 - LayoutCalculator.ExtraSheets, e * 2 + i, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                        ' The shifted first-column notches still pass 0 and no offset.
                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Second notch, in the shifted column.
                            DrawSignatureStripe((d - 1) * 2 + 1 - LayoutCalculator.ExtraSheets, e * 2 + i, 2, 0, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                        ' Third notch, flag True.
                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Third argument 3, like the matching non-last call.
                            DrawSignatureStripe((d - 1) * 2 + 1 - LayoutCalculator.ExtraSheets, e * 2 + i, 3, 0, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                        ' Last shifted notch of the first column.
                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' With d = ItemCount = 3 and ExtraSheets = 1 this goes to column 4.
                            DrawSignatureStripe((d - 1) * 2 + 1 - LayoutCalculator.ExtraSheets, e * 2 + i, 4, 0, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If


                        'SYGNATURA
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            'BO SG, SGD
                            DrawSignatureStripe((d - 1) * 2 + 2 - LayoutCalculator.ExtraSheets, e * 2 + i, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2)
                        End If

                        ' The shifted second column keeps the positive offset. With ItemCount = 3
                        ' and ExtraSheets = 0 it is column 6.
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Second stripe, flag False.
                            DrawSignatureStripe((d - 1) * 2 + 2 - LayoutCalculator.ExtraSheets, e * 2 + i, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2)
                        End If
                        ' Third stripe, same positive offset.
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Third argument 3, flag True.
                            DrawSignatureStripe((d - 1) * 2 + 2 - LayoutCalculator.ExtraSheets, e * 2 + i, 3, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2)
                        End If
                        ' Last positive-offset stripe for the last BrandB item.
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' This finishes the shifted Sg stripes.
                            DrawSignatureStripe((d - 1) * 2 + 2 - LayoutCalculator.ExtraSheets, e * 2 + i, 4, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2)
                        End If

                        'DRUK 2

                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            'To są nacinacze
                            DrawSignatureStripe((d - 1) * 2 + 2 - LayoutCalculator.ExtraSheets, e * 2 + i, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                        ' Second-column notches again pass 2 after the shift.
                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Second notch, flag False.
                            DrawSignatureStripe((d - 1) * 2 + 2 - LayoutCalculator.ExtraSheets, e * 2 + i, 2, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                        ' Third notch, flag True.
                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' With ItemCount = 3 and ExtraSheets = 1 this lands in column 5.
                            DrawSignatureStripe((d - 1) * 2 + 2 - LayoutCalculator.ExtraSheets, e * 2 + i, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                        ' Last notch for the last BrandB item.
                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' After this call the shifted BrandB item has its full set of stripes
                            ' and notches.
                            DrawSignatureStripe((d - 1) * 2 + 2 - LayoutCalculator.ExtraSheets, e * 2 + i, 4, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                    End If
                End If

                'SYGNATURY END
                If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                    ' BrandC swaps the columns relative to BrandB. The negative-offset stripes and
                    ' the notches that pass 0 go to the second column, (d-1)*2+2. The
                    ' positive-offset stripes and the notches that pass 2 go to the first column,
                    ' (d-1)*2+1. Third arguments and flags stay as for BrandB.
                    If d < LayoutCalculator.ItemCount Then
                        ' marka lewa 
                        'SYGNATURA
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            'BO SG, SGD
                            DrawSignatureStripe((d - 1) * 2 + 2, e * 2 + i, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExporter.StripHeightLimit / 2)
                        End If

                        ' With d = 2 the BrandC negative-offset stripes sit in column 4, where
                        ' BrandB puts its positive ones.
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Second stripe, flag False.
                            DrawSignatureStripe((d - 1) * 2 + 2, e * 2 + i, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExporter.StripHeightLimit / 2)
                        End If
                        ' Third stripe, same negative offset.
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Third argument 3, flag True.
                            DrawSignatureStripe((d - 1) * 2 + 2, e * 2 + i, 3, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExporter.StripHeightLimit / 2)
                        End If
                        ' Last negative-offset stripe for a non-last BrandC item.
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Brand arguments 3, 2 are not passed here: DrawSignatureStripe takes
                            ' no brand pair, only position, index, code, flag and offsets.
                            DrawSignatureStripe((d - 1) * 2 + 2, e * 2 + i, 4, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExporter.StripHeightLimit / 2)
                        End If

                        'DRUK 2

                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            'To są nacinacze 
                            DrawSignatureStripe((d - 1) * 2 + 2, e * 2 + i, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                        ' BrandC notches passing 0 share the second column with the
                        ' negative-offset stripes.
                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Second notch, flag False.
                            DrawSignatureStripe((d - 1) * 2 + 2, e * 2 + i, 2, 0, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                        ' Third notch, flag True.
                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' With d = 1 this lands in column 2.
                            DrawSignatureStripe((d - 1) * 2 + 2, e * 2 + i, 3, 0, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                        ' Last notch passing 0 for this item.
                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' The 1..4 and True/False pattern matches the BrandB calls.
                            DrawSignatureStripe((d - 1) * 2 + 2, e * 2 + i, 4, 0, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If

                        'SYGNATURA
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            'BO SG, SGD
                            DrawSignatureStripe((d - 1) * 2 + 1, e * 2 + i, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2)
                        End If
                        ' Positive-offset stripes use the first column for BrandC. With d = 2 that
                        ' is column 3.
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Second stripe, flag False.
                            DrawSignatureStripe((d - 1) * 2 + 1, e * 2 + i, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2)
                        End If
                        ' Third stripe, same positive offset.
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Third argument 3, flag True.
                            DrawSignatureStripe((d - 1) * 2 + 1, e * 2 + i, 3, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2)
                        End If
                        ' Last positive-offset stripe for a non-last BrandC item.
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' After this both BrandC columns have four stripes each.
                            DrawSignatureStripe((d - 1) * 2 + 1, e * 2 + i, 4, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2)
                        End If

                        'DRUK 2

                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            'To są nacinacze
                            DrawSignatureStripe((d - 1) * 2 + 1, e * 2 + i, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                        ' Notches passing 2 go with the positive-offset stripes in the first
                        ' column.
                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Second notch, flag False.
                            DrawSignatureStripe((d - 1) * 2 + 1, e * 2 + i, 2, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                        ' Third notch, flag True.
                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' With d = 2 this lands in column 3.
                            DrawSignatureStripe((d - 1) * 2 + 1, e * 2 + i, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                        ' Last notch for a non-last BrandC item.
                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' This completes the non-last BrandC set.
                            DrawSignatureStripe((d - 1) * 2 + 1, e * 2 + i, 4, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                    End If
                    ' The last BrandC item keeps the swapped layout, with both columns reduced by
                    ' ExtraSheets. With d = ItemCount = 4 and ExtraSheets = 1, the negative-offset
                    ' stripes and notches passing 0 land in column 7, and the positive-offset
                    ' stripes and notches passing 2 land in column 6.
                    If d = LayoutCalculator.ItemCount Then
                        'marka prawa
                        'SYGNATURA

                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            'BO SG, SGD
                            DrawSignatureStripe((d - 1) * 2 + 2 - LayoutCalculator.ExtraSheets, e * 2 + i, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExporter.StripHeightLimit / 2)
                        End If


                        ' Second shifted negative-offset stripe.
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Flag False, as in the non-last call.
                            DrawSignatureStripe((d - 1) * 2 + 2 - LayoutCalculator.ExtraSheets, e * 2 + i, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExporter.StripHeightLimit / 2)
                        End If
                        ' Third shifted stripe.
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' With ItemCount = 4 and ExtraSheets = 0 this is column 8.
                            DrawSignatureStripe((d - 1) * 2 + 2 - LayoutCalculator.ExtraSheets, e * 2 + i, 3, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExporter.StripHeightLimit / 2)
                        End If
                        ' Last shifted negative-offset stripe.
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Keeps the same offset as the non-last BrandC calls.
                            DrawSignatureStripe((d - 1) * 2 + 2 - LayoutCalculator.ExtraSheets, e * 2 + i, 4, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExporter.StripHeightLimit / 2)
                        End If

                        'DRUK 2

                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            'To są nacinacze 
                            DrawSignatureStripe((d - 1) * 2 + 2 - LayoutCalculator.ExtraSheets, e * 2 + i, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                        ' Second shifted notch passing 0.
                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Same second column as the negative-offset stripes above.
                            DrawSignatureStripe((d - 1) * 2 + 2 - LayoutCalculator.ExtraSheets, e * 2 + i, 2, 0, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                        ' Third shifted notch, flag True.
                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Third argument 3.
                            DrawSignatureStripe((d - 1) * 2 + 2 - LayoutCalculator.ExtraSheets, e * 2 + i, 3, 0, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                        ' Last shifted notch passing 0.
                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' With ExtraSheets = 1 and ItemCount = 4 this is column 7.
                            DrawSignatureStripe((d - 1) * 2 + 2 - LayoutCalculator.ExtraSheets, e * 2 + i, 4, 0, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If


                        'SYGNATURA
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            'BO SG, SGD
                            DrawSignatureStripe((d - 1) * 2 + 1 - LayoutCalculator.ExtraSheets, e * 2 + i, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2)
                        End If

                        ' Shifted positive-offset stripes in the first column.
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Flag False.
                            DrawSignatureStripe((d - 1) * 2 + 1 - LayoutCalculator.ExtraSheets, e * 2 + i, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2)
                        End If
                        ' Third shifted positive-offset stripe.
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' With ItemCount = 4 and ExtraSheets = 1 this is column 6.
                            DrawSignatureStripe((d - 1) * 2 + 1 - LayoutCalculator.ExtraSheets, e * 2 + i, 3, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2)
                        End If
                        ' Last shifted positive-offset stripe.
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Offset +StripHeightLimit/2, as in the non-last calls.
                            DrawSignatureStripe((d - 1) * 2 + 1 - LayoutCalculator.ExtraSheets, e * 2 + i, 4, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2)
                        End If

                        'DRUK 2

                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            'To są nacinacze
                            DrawSignatureStripe((d - 1) * 2 + 1 - LayoutCalculator.ExtraSheets, e * 2 + i, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                        ' Shifted notches passing 2 share the first column with the
                        ' positive-offset stripes.
                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Second notch, flag False.
                            DrawSignatureStripe((d - 1) * 2 + 1 - LayoutCalculator.ExtraSheets, e * 2 + i, 2, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                        ' Third notch, flag True.
                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' With ExtraSheets = 0 and ItemCount = 4 this is column 7.
                            DrawSignatureStripe((d - 1) * 2 + 1 - LayoutCalculator.ExtraSheets, e * 2 + i, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                        ' Last stripe drawn by this method for the last BrandC item.
                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' With d = ItemCount = 4 and ExtraSheets = 1 this goes to column 6.
                            DrawSignatureStripe((d - 1) * 2 + 1 - LayoutCalculator.ExtraSheets, e * 2 + i, 4, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                    End If

                End If
            End If

        End If

    End Sub

End Module
End Namespace
