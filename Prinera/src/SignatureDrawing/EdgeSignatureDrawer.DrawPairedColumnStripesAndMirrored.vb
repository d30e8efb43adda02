' Issues the DrawSignatureStripe calls that place edge signature stripes on a grid addressed by a
' column and a row. The stripe set is chosen from shared form state: the sb_SygnaturaNaKrawedzi
' switch, the selected brand symbol in Form_Glowna.rm_Marki, and the RadioSd, RadioSg and RadioSgd
' options. The two paired-column methods map the caller's d, e and i into two adjacent columns and
' one row, and shift the columns left by a per-set counter read from Form_PasekWykonaj.
' DrawBaseSignatures uses the caller's coordinates as given and ignores both brand and counter. No
' method returns a value, and none writes to the state it reads.
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

    ''' <summary>
    ''' Maps the logical column d to the column pair (d - 1) * 2 + 1 - qq and (d - 1) * 2 + 2 - qq,
    ''' and maps e with i to row e * 2 + i. For example, d = 3, e = 2, i = 1 and qq = 1 give columns
    ''' 4 and 5 on row 5. Every call passes third argument 1 with True and 2 with False, so each
    ''' stripe is issued as a matching pair.
    ''' </summary>
    Sub DrawPairedColumnStripes(ByVal d As Integer, ByVal e As Integer, ByVal i As Integer)

        Dim qq As Integer
        ' qq is the entry of Licznik_niepelnych_F_po_rozcięciu_D2P at the index held in
        ' licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet, so that index must be set for the
        ' current set before this call. A larger qq moves both columns further left, and qq = 0
        ' leaves them unshifted.
        qq = Form_PasekWykonaj.Licznik_niepelnych_F_po_rozcięciu_D2P(Form_PasekWykonaj.licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet)

        ' With the edge switch off, nothing is drawn, whatever brand or radio option is selected.
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
            ' The brand tests are two separate If blocks, not ElseIf, and a brand symbol matching
            ' neither BrandB nor BrandC draws nothing. RadioSgd satisfies every inner test, so it
            ' draws the union of the RadioSd and RadioSg stripes.
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    ' For BrandB, RadioSd owns the position-1 stripe in the first column, offset
                    ' by minus half of StripHeightLimit, plus the position-2 stripe in the second
                    ' column. With a limit of 40, the offset is -20.
                    DrawSignatureStripe((d - 1) * 2 + 1 - qq, e * 2 + i, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((d - 1) * 2 + 1 - qq, e * 2 + i, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
                End If
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    ' RadioSg's position-1 stripe sits in the second column with the opposite
                    ' offset of plus half the limit. Under RadioSgd, the two position-1 stripes
                    ' therefore lie a full StripHeightLimit apart.
                    DrawSignatureStripe((d - 1) * 2 + 2 - qq, e * 2 + i, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExport.SettingsExporter.StripHeightLimit / 2)
                End If
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((d - 1) * 2 + 2 - qq, e * 2 + i, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExport.SettingsExporter.StripHeightLimit / 2)
                End If
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    ' Positions 0 and 2 always get a zero final offset, and only the position-1
                    ' stripes are shifted.
                    DrawSignatureStripe((d - 1) * 2 + 1 - qq, e * 2 + i, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                End If
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((d - 1) * 2 + 1 - qq, e * 2 + i, 2, 0, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((d - 1) * 2 + 2 - qq, e * 2 + i, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((d - 1) * 2 + 2 - qq, e * 2 + i, 2, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                End If
            End If
            ' BrandC swaps the columns relative to BrandB. RadioSd takes position 0 in the second
            ' column and position 1 in the first column at plus half the limit. RadioSg takes
            ' position 1 in the second column at minus half the limit and position 2 in the first
            ' column.
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((d - 1) * 2 + 2 - qq, e * 2 + i, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((d - 1) * 2 + 2 - qq, e * 2 + i, 2, 0, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                End If
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((d - 1) * 2 + 2 - qq, e * 2 + i, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
                End If
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((d - 1) * 2 + 2 - qq, e * 2 + i, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
                End If
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((d - 1) * 2 + 1 - qq, e * 2 + i, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                End If
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((d - 1) * 2 + 1 - qq, e * 2 + i, 2, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((d - 1) * 2 + 1 - qq, e * 2 + i, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExport.SettingsExporter.StripHeightLimit / 2)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((d - 1) * 2 + 1 - qq, e * 2 + i, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExport.SettingsExporter.StripHeightLimit / 2)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' This method draws the same stripe sets as DrawPairedColumnStripes, with the two brand
    ''' branches exchanged. Its BrandB branch matches that method's BrandC branch, and the reverse.
    ''' A layout change has to be kept in step across both methods.
    ''' </summary>
    Sub DrawPairedColumnStripesMirrored(ByVal d As Integer, ByVal e As Integer, ByVal i As Integer)

        Dim qq As Integer
        ' qq is read from the same current-set counter as in DrawPairedColumnStripes, so both
        ' methods shift columns identically.
        qq = Form_PasekWykonaj.Licznik_niepelnych_F_po_rozcięciu_D2P(Form_PasekWykonaj.licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet)
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    ' Calls here are grouped by option rather than by position. To compare this
                    ' branch with the other method, match column, position and offset, not call
                    ' order.
                    DrawSignatureStripe((d - 1) * 2 + 2 - qq, e * 2 + i, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
                End If
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((d - 1) * 2 + 2 - qq, e * 2 + i, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((d - 1) * 2 + 1 - qq, e * 2 + i, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExport.SettingsExporter.StripHeightLimit / 2)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((d - 1) * 2 + 1 - qq, e * 2 + i, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExport.SettingsExporter.StripHeightLimit / 2)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((d - 1) * 2 + 2 - qq, e * 2 + i, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((d - 1) * 2 + 2 - qq, e * 2 + i, 2, 0, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                End If
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((d - 1) * 2 + 1 - qq, e * 2 + i, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                End If
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((d - 1) * 2 + 1 - qq, e * 2 + i, 2, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                End If
            End If
            ' Under BrandC, this method uses BrandB's layout from DrawPairedColumnStripes: RadioSg
            ' at position 0 in the first column, RadioSd at position 2 in the second, and the
            ' position-1 offsets reversed per option.
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((d - 1) * 2 + 1 - qq, e * 2 + i, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                End If
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((d - 1) * 2 + 1 - qq, e * 2 + i, 2, 0, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((d - 1) * 2 + 2 - qq, e * 2 + i, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((d - 1) * 2 + 2 - qq, e * 2 + i, 2, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((d - 1) * 2 + 1 - qq, e * 2 + i, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((d - 1) * 2 + 1 - qq, e * 2 + i, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
                End If
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((d - 1) * 2 + 2 - qq, e * 2 + i, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExport.SettingsExporter.StripHeightLimit / 2)
                End If
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((d - 1) * 2 + 2 - qq, e * 2 + i, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExport.SettingsExporter.StripHeightLimit / 2)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws the position-0 and position-2 stripes at the caller's d and e directly, with no column
    ''' doubling, no qq shift and no brand test. Only RadioSd or RadioSgd enable it, so with RadioSg
    ''' alone nothing is drawn. Each test repeats the full condition, so the four calls are
    ''' independent of one another.
    ''' </summary>
    Sub DrawBaseSignatures(ByVal d As Integer, ByVal e As Integer)
        ' And and Or here are the non-short-circuit VB operators, so every radio state is read
        ' even when the switch is off. The outcome is the same as with AndAlso and OrElse.
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
            DrawSignatureStripe(d, e, 2, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
        End If
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
            DrawSignatureStripe(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
        End If
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
            DrawSignatureStripe(d, e, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
        End If
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
            DrawSignatureStripe(d, e, 2, 0, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
        End If
    End Sub
End Module
End Namespace
