' Picks six row back colors, six page-slot values and six turnover numbers for the current layout
' and brand. It passes them to SetRowBackColors, SetRowValues and SetTurnoverRowValues, and zeroes
' one pair of binding columns in the last row of DataGridView_Skladka_M. The choice depends on
' LayoutCalculator.Mode and on how Form_Glowna.rm_Marki.Symbol compares with the BrandB and BrandC
' symbols. In every listed layout, the BrandC colors and page slots are the BrandB ones in reverse
' order, and the 27 and 91 turnover values trade places. All inputs come from LayoutCalculator and
' Form_Glowna, so those must be set before this runs.
Imports System.Windows.Forms
Imports DevComponents.DotNetBar.SuperGrid
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFView4NET.Printing
Imports O2S.Components.PDFRender4NET
Imports O2S.Components.PDFRender4NET.IO
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Drawing
Imports Imposition
Namespace App.ColorPatterns
Partial Module BindingColorizer
    ''' <summary>
    ''' Each layout block below is a separate If on an exact string match, so at most one block
    ''' matches a given Mode. A Mode outside these seven strings, or a brand symbol equal to neither
    ''' BrandB nor BrandC, leaves the method without making any call. Example: Mode "Teczka" with
    ''' BrandB sets colors LightGray…Gold and slots PageSlot4,6,7,4,3,2. It then zeroes
    ''' zeszytowa_klejona and zeszytowa_klejonaA in the last row and sends turnovers
    ''' 27,91,27,27,91,27.
    ''' </summary>
    Public Sub ApplyBindingColorScheme()

        'Zaznaczenie uniwersalnych pól do wydruku
        If LayoutCalculator.Mode = "Pudełko ślimakowe" Then
            ' The brand checks are two independent Ifs, so if the BrandB and BrandC symbols were
            ' equal, both branches would run and the BrandC calls would come last.
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                SetRowBackColors(Color.Gold, Color.SkyBlue, Color.LightGray, Color.Goldenrod, Color.SteelBlue, Color.LightGray)
                SetRowValues(LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot4) 'Pudełko ślimakowe
                ' The grid is indexed at RowCount - 1, so the code assumes it holds at least one
                ' row when this runs. The branch using the Gold-first color order clears the
                ' klejowo_szyciowa pair, and the other branch clears the zeszytowa_klejona pair.
                Form_Glowna.DataGridView_Skladka_M.Item("klejowo_szyciowa", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                Form_Glowna.DataGridView_Skladka_M.Item("klejowo_szyciowaA", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                ' The six turnover numbers alternate between only 27 and 91. This brand gets the
                ' 91-first pattern here, and the BrandC branch below gets the same positions with
                ' 27 and 91 swapped.
                SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
            End If
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                ' Both arguments lists are the BrandB lists read backwards. For example, slots
                ' 2,3,4,7,6,4 become 4,6,7,4,3,2; PageSlot4 sits at both ends of the mirrored
                ' list.
                SetRowBackColors(Color.LightGray, Color.SteelBlue, Color.Goldenrod, Color.LightGray, Color.SkyBlue, Color.Gold)
                SetRowValues(LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot2) 'Pudełko ślimakowe
                Form_Glowna.DataGridView_Skladka_M.Item("zeszytowa_klejona", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                Form_Glowna.DataGridView_Skladka_M.Item("zeszytowa_klejonaA", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
            End If
        End If

        ' This block repeats the "Pudełko ślimakowe" block argument for argument, so changing one
        ' without the other makes the two layouts diverge.
        If LayoutCalculator.Mode = "Pudełko dnowe" Then
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                SetRowBackColors(Color.Gold, Color.SkyBlue, Color.LightGray, Color.Goldenrod, Color.SteelBlue, Color.LightGray)
                SetRowValues(LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot4)
                Form_Glowna.DataGridView_Skladka_M.Item("klejowo_szyciowa", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                Form_Glowna.DataGridView_Skladka_M.Item("klejowo_szyciowaA", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
            End If
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                SetRowBackColors(Color.LightGray, Color.SteelBlue, Color.Goldenrod, Color.LightGray, Color.SkyBlue, Color.Gold)
                SetRowValues(LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot2)
                Form_Glowna.DataGridView_Skladka_M.Item("zeszytowa_klejona", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                Form_Glowna.DataGridView_Skladka_M.Item("zeszytowa_klejonaA", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
            End If
        End If

        ' This layout keeps its own column order: PageSlot7 comes first for BrandB and PageSlot2
        ' comes first for BrandC. Its turnover values are the reverse of the other boxes: BrandB
        ' gets 27,91,… and BrandC gets 91,27,….
        If LayoutCalculator.Mode = "Pudełko wieczkowe" Then
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                ' This block keeps the mirror rule: BrandC's colors and slots below are these in
                ' reverse, and its turnovers are these with 27 and 91 exchanged.
                SetRowBackColors(Color.Goldenrod, Color.SteelBlue, Color.LightGray, Color.Gold, Color.SkyBlue, Color.LightGray)
                SetRowValues(LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot4)
                ' Here the klejowo_szyciowa pair is cleared alongside the 27-first turnovers,
                ' unlike the box layouts above where that pair goes with 91-first.
                Form_Glowna.DataGridView_Skladka_M.Item("klejowo_szyciowa", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                Form_Glowna.DataGridView_Skladka_M.Item("klejowo_szyciowaA", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
            End If
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                SetRowBackColors(Color.LightGray, Color.SkyBlue, Color.Gold, Color.LightGray, Color.SteelBlue, Color.Goldenrod)
                SetRowValues(LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot7)
                Form_Glowna.DataGridView_Skladka_M.Item("zeszytowa_klejona", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                Form_Glowna.DataGridView_Skladka_M.Item("zeszytowa_klejonaA", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
            End If
        End If

        ' "Teczka" and "Koperta" give BrandB the arguments that the first two box layouts give
        ' BrandC, and the reverse for BrandC.
        If LayoutCalculator.Mode = "Teczka" Then
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                SetRowBackColors(Color.LightGray, Color.SteelBlue, Color.Goldenrod, Color.LightGray, Color.SkyBlue, Color.Gold)
                SetRowValues(LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot2)
                Form_Glowna.DataGridView_Skladka_M.Item("zeszytowa_klejona", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                Form_Glowna.DataGridView_Skladka_M.Item("zeszytowa_klejonaA", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
            End If
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                SetRowBackColors(Color.Gold, Color.SkyBlue, Color.LightGray, Color.Goldenrod, Color.SteelBlue, Color.LightGray)
                SetRowValues(LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot4)
                Form_Glowna.DataGridView_Skladka_M.Item("klejowo_szyciowa", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                Form_Glowna.DataGridView_Skladka_M.Item("klejowo_szyciowaA", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
            End If
        End If

        ' These arguments match the "Teczka" block exactly for both brands.
        If LayoutCalculator.Mode = "Koperta" Then
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                SetRowBackColors(Color.LightGray, Color.SteelBlue, Color.Goldenrod, Color.LightGray, Color.SkyBlue, Color.Gold)
                SetRowValues(LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot2)
                Form_Glowna.DataGridView_Skladka_M.Item("zeszytowa_klejona", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                Form_Glowna.DataGridView_Skladka_M.Item("zeszytowa_klejonaA", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
            End If
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                SetRowBackColors(Color.Gold, Color.SkyBlue, Color.LightGray, Color.Goldenrod, Color.SteelBlue, Color.LightGray)
                SetRowValues(LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot4)
                Form_Glowna.DataGridView_Skladka_M.Item("klejowo_szyciowa", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                Form_Glowna.DataGridView_Skladka_M.Item("klejowo_szyciowaA", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
            End If
        End If

        ' "Składka" chooses page slots from the Form_Glowna binding check boxes rather than from
        ' the layout alone, and sends one turnover value to all six positions.
        If LayoutCalculator.Mode = "Składka" Then
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                SetRowBackColors(Color.Gold, Color.SkyBlue, Color.LightGray, Color.Goldenrod, Color.SteelBlue, Color.LightGray)
                ' If BI_KlejonaAOA and any box in the next condition are both checked,
                ' SetRowValues is called twice and the second call runs last. If no listed box is
                ' checked, this method makes no SetRowValues call for this layout.
                If Form_Glowna.BI_KlejonaAOA.Checked = True Then
                    SetRowValues(LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot2)
                End If
                ' This set of slots uses PageSlot5, which no non-"Składka"/"Skrzynka klejona"
                ' layout passes.
                If Form_Glowna.BI_ZeszytowaAWA.Checked = True Or Form_Glowna.BI_KlejonaANA.Checked = True Or Form_Glowna.BI_ZeszytowaANA.Checked = True Or Form_Glowna.BI_SzytoKlejona.Checked = True Or Form_Glowna.BI_SzytoKlejona.Checked = True Then
                    SetRowValues(LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot4)
                End If
                Form_Glowna.DataGridView_Skladka_M.Item("klejowo_szyciowa", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                Form_Glowna.DataGridView_Skladka_M.Item("klejowo_szyciowaA", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                ' Every position gets 91 for BrandB here, instead of the alternating pattern used
                ' by the box, folder and envelope layouts.
                SetTurnoverRowValues(91, 91, 91, 91, 91, 91)
            End If
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                SetRowBackColors(Color.LightGray, Color.SteelBlue, Color.Goldenrod, Color.LightGray, Color.SkyBlue, Color.Gold)
                ' This list is the BrandB "KlejonaAOA" list 2,6,4,3,7,2 reversed, giving
                ' 2,7,3,4,6,2.
                If Form_Glowna.BI_KlejonaAOA.Checked = True Then
                    SetRowValues(LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot2)
                End If
                If Form_Glowna.BI_ZeszytowaAWA.Checked = True Or Form_Glowna.BI_KlejonaANA.Checked = True Or Form_Glowna.BI_ZeszytowaANA.Checked = True Or Form_Glowna.BI_SzytoKlejona.Checked = True Or Form_Glowna.BI_SzytoKlejona.Checked = True Then
                    SetRowValues(LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot2)
                End If
                Form_Glowna.DataGridView_Skladka_M.Item("zeszytowa_klejona", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                Form_Glowna.DataGridView_Skladka_M.Item("zeszytowa_klejonaA", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                ' BrandC gets 27 in all six positions, the swap of BrandB's all-91 turnovers.
                SetTurnoverRowValues(27, 27, 27, 27, 27, 27)
            End If
        End If

        ' "Skrzynka klejona" gives BrandB the "Składka" BrandC colors, cleared columns and all-27
        ' turnovers. Its "KlejonaAOA" slots start with PageSlot4 instead of PageSlot2.
        If LayoutCalculator.Mode = "Skrzynka klejona" Then
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                SetRowBackColors(Color.LightGray, Color.SteelBlue, Color.Goldenrod, Color.LightGray, Color.SkyBlue, Color.Gold)

                If Form_Glowna.BI_KlejonaAOA.Checked = True Then
                    ' BrandC's "KlejonaAOA" list below is this one reversed: 4,7,3,4,6,2 becomes
                    ' 2,6,4,3,7,4.
                    SetRowValues(LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot2)
                End If
                If Form_Glowna.BI_ZeszytowaAWA.Checked = True Or Form_Glowna.BI_KlejonaANA.Checked = True Or Form_Glowna.BI_ZeszytowaANA.Checked = True Or Form_Glowna.BI_SzytoKlejona.Checked = True Or Form_Glowna.BI_SzytoKlejona.Checked = True Then
                    ' This matches the "Składka" BrandC slot list for the same boxes. As in that
                    ' layout, a later SetRowValues call follows an earlier one when both
                    ' conditions hold.
                    SetRowValues(LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot2)
                End If
                Form_Glowna.DataGridView_Skladka_M.Item("zeszytowa_klejona", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                Form_Glowna.DataGridView_Skladka_M.Item("zeszytowa_klejonaA", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                SetTurnoverRowValues(27, 27, 27, 27, 27, 27)
            End If
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                ' This branch uses the Gold-first colors, so it clears the klejowo_szyciowa pair
                ' and sends 91 to every turnover position.
                SetRowBackColors(Color.Gold, Color.SkyBlue, Color.LightGray, Color.Goldenrod, Color.SteelBlue, Color.LightGray)

                If Form_Glowna.BI_KlejonaAOA.Checked = True Then
                    SetRowValues(LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot6, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot3, LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot4)
                End If
                If Form_Glowna.BI_ZeszytowaAWA.Checked = True Or Form_Glowna.BI_KlejonaANA.Checked = True Or Form_Glowna.BI_ZeszytowaANA.Checked = True Or Form_Glowna.BI_SzytoKlejona.Checked = True Or Form_Glowna.BI_SzytoKlejona.Checked = True Then
                    ' The list 2,4,4,7,5,4 is the exact reverse of the BrandB list above, keeping
                    ' the mirror rule for this layout.
                    SetRowValues(LayoutCalculator.PageSlot2, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot4, LayoutCalculator.PageSlot7, LayoutCalculator.PageSlot5, LayoutCalculator.PageSlot4)
                End If
                Form_Glowna.DataGridView_Skladka_M.Item("klejowo_szyciowa", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                Form_Glowna.DataGridView_Skladka_M.Item("klejowo_szyciowaA", Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value = 0
                ' This is the last block, so nothing after it overrides these turnover values
                ' within this method.
                SetTurnoverRowValues(91, 91, 91, 91, 91, 91)
            End If

        End If


    End Sub

End Module
End Namespace
