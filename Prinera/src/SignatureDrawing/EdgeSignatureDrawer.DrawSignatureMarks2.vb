' Draws signature marks for one sheet d and one preparation e by choosing, from several fixed
' layout modes, which calls to DrawSignatureMarkRectangle to make. Nothing is drawn unless
' sb_KrawedzieNaParzystych.Value is set, and each mode block also requires
' sb_SygnaturaNaKrawedzi.Value. The first five modes choose positions from the MB or MC text in
' one cell of DataGridView_Skladka_M. The last two choose them from whether rm_Marki.Symbol equals
' BrandB or BrandC. The RadioSd, RadioSg and RadioSgd buttons on Znaczniki_Sygnatura decide which
' of two sets of calls run, and RadioSgd enables both. The method keeps no state of its own: it
' reads form controls and passes every mark, with SignatureSource and two 0F arguments, to
' DrawSignatureMarkRectangle.
Imports Imposition

Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer


    ''' <summary>
    ''' Dodaje sygnaturę w centrum przygotowania (na krawędzi stojaka)
    ''' d - Nr arkusza
    ''' e - Nr przygotowania
    ''' </summary>
    Public Sub DrawSignatureMarks2(d As Integer, e As Integer)
        'd - nr arkusza
        'e - nr przygotowania

        If Znaczniki_Sygnatura.sb_KrawedzieNaParzystych.Value Then
            ' The mode blocks are separate If statements, not an ElseIf chain, so
            ' LayoutCalculator.Mode is compared with every looked-up string in turn. Any block
            ' whose comparison holds runs, and if Mode matches none of them the method returns
            ' having drawn nothing.
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) Then
                ' sb_SygnaturaNaKrawedzi.Value is checked again inside every mode block, so
                ' clearing it suppresses all marks here even when the outer
                ' sb_KrawedzieNaParzystych gate is open.
                If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                    ' The cell is read from the column named by the first lookup at position d * 2
                    ' - 1, so only odd positions are consulted: d = 1 reads 1 and d = 3 reads 5.
                    ' Its Value is compared with the second lookup followed by skrotMB. The MC
                    ' test below reads the same cell and uses the same prefix, but with skrotMC.
                    If Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(76618), d * 2 - 1).Value = StringTable.StringTable.LookupString(76638) & My.Resources.ResourceStrings.skrotMB Then 'MB
                        ' This mode tests only the RadioSd/RadioSgd condition, so with only
                        ' RadioSg checked it draws nothing. With RadioSd or RadioSgd checked and
                        ' the MB text in the cell, it makes exactly two calls. These differ only
                        ' in the fourth and fifth arguments: 1 with False, then 2 with True. Every
                        ' call in the method follows this pairing.
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        ' Both calls in a pair share the third argument, which is 0 for the MB
                        ' case in this mode.
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                    End If
                    ' A cell holding neither the MB nor the MC text leaves this mode with no
                    ' marks. With MC, the third argument becomes 3 instead of the 0 used for MB.
                    If Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(76618), d * 2 - 1).Value = StringTable.StringTable.LookupString(76638) & My.Resources.ResourceStrings.skrotMC Then 'MC
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                    End If
                End If
            End If

            ' This mode mirrors the previous one with the third argument swapped: MB now gets 3
            ' and MC gets 0. It is still gated only by RadioSd or RadioSgd, so RadioSg alone draws
            ' nothing here too.
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) Then
                If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                    If Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(76618), d * 2 - 1).Value = StringTable.StringTable.LookupString(76638) & My.Resources.ResourceStrings.skrotMB Then 'MB
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                    End If
                    ' For MC, this mode uses third argument 0, the value MB used in the first
                    ' mode.
                    If Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(76618), d * 2 - 1).Value = StringTable.StringTable.LookupString(76638) & My.Resources.ResourceStrings.skrotMC Then 'MC
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                    End If
                End If
            End If

            ' From this mode on, both radio conditions are used. The RadioSd/RadioSgd calls and
            ' the RadioSg/RadioSgd calls go to opposite third-argument values. RadioSgd therefore
            ' produces four calls for a matching cell, while RadioSd or RadioSg alone produces
            ' two.
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76650) Then
                If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                    ' For MB, the RadioSd group uses third argument 0 and the RadioSg group uses
                    ' 3.
                    If Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(76618), d * 2 - 1).Value = StringTable.StringTable.LookupString(76638) & My.Resources.ResourceStrings.skrotMB Then 'MB
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)

                        ' The RadioSg group is tested independently of the RadioSd group above,
                        ' since both are plain Ifs. With RadioSgd checked, the pair at 0 is drawn
                        ' first and then the pair at 3.
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                    End If
                    ' For MC the groups trade places: RadioSg gets 0 and RadioSd gets 3. The calls
                    ' for position 0 still come first.
                    If Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(76618), d * 2 - 1).Value = StringTable.StringTable.LookupString(76638) & My.Resources.ResourceStrings.skrotMC Then 'MC
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)

                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                    End If
                End If
            End If

            ' This mode assigns positions the opposite way to the previous one. For MB, the
            ' RadioSd group uses 3 and the RadioSg group uses 0; for MC, RadioSg uses 3 and
            ' RadioSd uses 0. In both cell cases the pair at 3 is drawn before the pair at 0.
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76676) Then
                If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                    If Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(76618), d * 2 - 1).Value = StringTable.StringTable.LookupString(76638) & My.Resources.ResourceStrings.skrotMB Then 'MB
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)

                        ' Worked case: MB with only RadioSg checked skips the two calls above and
                        ' draws only this pair at position 0.
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                    End If
                    ' For MC, the RadioSg pair at 3 runs before the RadioSd pair at 0, so RadioSgd
                    ' gives the same four positions as for MB, with the groups exchanged.
                    If Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(76618), d * 2 - 1).Value = StringTable.StringTable.LookupString(76638) & My.Resources.ResourceStrings.skrotMC Then 'MC
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)

                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                    End If
                End If
            End If

            ' For MB, the RadioSg group takes 0 and RadioSd takes 3; for MC, RadioSd takes 0 and
            ' RadioSg takes 3. Compared with the third mode the radio groups are exchanged, and
            ' the pair at 0 is again drawn before the pair at 3.
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76702) Then
                If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                    If Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(76618), d * 2 - 1).Value = StringTable.StringTable.LookupString(76638) & My.Resources.ResourceStrings.skrotMB Then 'MB
                        ' Worked case: MB with only RadioSd checked skips this pair and the next,
                        ' then draws the two calls at third argument 3.
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)

                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                    End If
                    ' MC here gives position 0 to the RadioSd group, the same group MC gave
                    ' position 3 in the third mode.
                    If Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(76618), d * 2 - 1).Value = StringTable.StringTable.LookupString(76638) & My.Resources.ResourceStrings.skrotMC Then 'MC
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)

                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle(d, e, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                    End If
                End If
            End If

            ' In this mode the first two arguments are rescaled instead of passing d and e
            ' directly. Each sheet d expands to the three consecutive values (d - 1) * 3 + 1 to (d
            ' - 1) * 3 + 3, and e becomes e * 3. Example: d = 2, e = 1 gives first arguments 4, 5
            ' and 6 and a second argument of 3. The grid is not read; the choice comes from
            ' rm_Marki.Symbol.
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76286) Then
                If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                    ' Only BrandB and BrandC are handled, and any other Symbol draws nothing in
                    ' this mode. For BrandB, the offset k added to (d - 1) * 3 runs 1, 2, 3 in
                    ' step with the third argument.
                    If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                        ' RadioSg group: offset k pairs with third argument k (1 with 1, 2 with 2,
                        ' 3 with 3). The three calls with fourth argument 1 and False come before
                        ' the three with 2 and True.
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 1, e * 3, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 2, e * 3, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 3, e * 3, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)

                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 1, e * 3, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 2, e * 3, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 3, e * 3, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)

                        ' RadioSd group for BrandB: the same offsets shifted down one position, so
                        ' k pairs with third argument k - 1 (1 with 0, 2 with 1, 3 with 2). With
                        ' RadioSgd checked, all twelve calls in this brand branch run, the RadioSg
                        ' set first.
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 1, e * 3, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 2, e * 3, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 3, e * 3, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)

                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 1, e * 3, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 2, e * 3, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 3, e * 3, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                    End If
                    ' BrandC reverses the offsets against the positions: third arguments 1, 2, 3
                    ' go with k = 3, 2, 1. The RadioSd group takes positions 1 to 3 and the
                    ' RadioSg group takes 0 to 2, the reverse of the group roles under BrandB.
                    If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                        ' Worked example with d = 1, e = 2: this call receives 3 and 6, the next
                        ' receives 2 and 6, and the third receives 1 and 6.
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 3, e * 3, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 2, e * 3, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 1, e * 3, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)

                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 3, e * 3, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 2, e * 3, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 1, e * 3, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)

                        ' RadioSg group for BrandC: k = 3, 2, 1 goes with third arguments 0, 1, 2.
                        ' As before, the calls with False and 1 come first, then those with True
                        ' and 2.
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 3, e * 3, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 2, e * 3, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 1, e * 3, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)

                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 3, e * 3, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 2, e * 3, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 1, e * 3, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                    End If
                End If
            End If

            ' This mode rescales d and e the same way as the previous one, but the brand branches
            ' are swapped. Its BrandB calls are identical to the previous mode's BrandC calls, and
            ' its BrandC calls to the previous mode's BrandB calls, in the same order.
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76330) Then
                If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                    ' BrandB here: the RadioSd group pairs k = 3, 2, 1 with third arguments 1, 2,
                    ' 3, the RadioSd set being drawn before the RadioSg set.
                    If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 3, e * 3, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 2, e * 3, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 1, e * 3, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)

                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 3, e * 3, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 2, e * 3, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 1, e * 3, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)

                        ' RadioSg group: k = 3, 2, 1 with third arguments 0, 1, 2. With RadioSgd
                        ' checked, both sets together cover positions 0 to 3, some with the same
                        ' offset twice.
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 3, e * 3, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 2, e * 3, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 1, e * 3, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)

                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 3, e * 3, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 2, e * 3, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 1, e * 3, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                    End If
                    ' BrandC here: the offsets run forward. RadioSg pairs k with third argument k,
                    ' and RadioSd below pairs k with k - 1.
                    If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 1, e * 3, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 2, e * 3, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 3, e * 3, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)

                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 1, e * 3, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 2, e * 3, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 3, e * 3, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)

                        ' RadioSd group: k = 1, 2, 3 with third arguments 0, 1, 2. Example with d
                        ' = 3, e = 1: first arguments 7, 8 and 9, and a second argument of 3.
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 1, e * 3, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 2, e * 3, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 3, e * 3, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)

                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 1, e * 3, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 2, e * 3, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                        ' The method returns nothing and does no work after this call, so its
                        ' whole effect is what DrawSignatureMarkRectangle did during the calls
                        ' that ran.
                        If (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then _
                            DrawSignatureMarkRectangle((d - 1) * 3 + 3, e * 3, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
                    End If
                End If
            End If
        End If
    End Sub

End Module
End Namespace
