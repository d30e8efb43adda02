' Draws three rows of horizontal rulers for the M layout: one along the strips above the sheet,
' one along the clamps below it, and one for the outer margin parts. Widths come from the main,
' options and marks forms and from App.Geometry.ImpositionState. Each segment goes to
' DrawHorizontalRuler with BaseX as its start and CurrentY as its row. The strip span y is summed
' in the first loop and reused by the bottom total, so the top row must run first. The
' module-level CurrentY, BaseX, RightSpacing, LeftSpacing and _pageWidth are overwritten and keep
' the values of the last row.
Namespace PrintLayout
Partial Module StripDrawer

    ''' <summary>
    ''' d only matters when ButtonX_12 is checked and Mode equals the string looked up as 76062 or
    ''' 76088. It then decides after which strip (top) or clamp (bottom) the NUD_Odstep12 gap is
    ''' drawn. A d other than 1 or 2 draws no such gap, but the totals still add it.
    ''' </summary>
    Public Sub DrawWidthsM(d As Integer)
        ' y starts at 0 and ends as CurrentMode times StripWidth. It is the strip span used by
        ' both total lines.
        Dim y As Single
        Dim w As Single
        Dim s As Integer
        Dim c As Integer
        Dim l As Integer

        ' The top row sits below the colour bar only when both the top-bar switch and the bars
        ' switch are on. Otherwise the bar height and its offset are left out.
        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value And My.Forms.Znaczniki_Paski.sb_PASKI.Value Then
            CurrentY = PageMarginTop + SettingsExport.SettingsExporter.ColorBarHeightMm + My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB + 10 + 7
        Else
            CurrentY = PageMarginTop + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB + 10 + 7
        End If

        'Granice składek w marginesach APS dla HI
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), 0, CurrentY, PageMarginLeft + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength)

        ' One pass per strip. With CurrentMode 0 or less the loop is skipped and y stays 0, so the
        ' totals hold only XPosition plus the gap.
        For i1 As Integer = 1 To Imposition.LayoutCalculator.CurrentMode
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, App.Geometry.ImpositionState.StripWidth)
            ' These tests place the NUD_Odstep12 gap after a chosen strip. For mode 76062 it is
            ' strip 2 when d is 1, and strip 1 for BrandB or strip 2 for BrandC when d is 2. For
            ' mode 76088 the strip numbers are swapped. When d is 2 and rm_Marki matches neither
            ' brand, no gap is drawn here.
            If My.Forms.Form_Glowna.ButtonX_12.Checked Then
                If d = 1 And My.Forms.Form_Glowna.ButtonX_12.Checked And Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) And i1 = 2 Then
                    DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, My.Forms.Form_Opcje.NUD_Odstep12.Value)
                End If
                If d = 2 And My.Forms.Form_Glowna.ButtonX_12.Checked And Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) And i1 = 1 And My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                    DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, My.Forms.Form_Opcje.NUD_Odstep12.Value)
                End If
                If d = 2 And My.Forms.Form_Glowna.ButtonX_12.Checked And Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) And i1 = 2 And My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                    DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, My.Forms.Form_Opcje.NUD_Odstep12.Value)
                End If
                If d = 1 And My.Forms.Form_Glowna.ButtonX_12.Checked And Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) And i1 = 1 Then
                    DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, My.Forms.Form_Opcje.NUD_Odstep12.Value)
                End If
                If d = 2 And My.Forms.Form_Glowna.ButtonX_12.Checked And Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) And i1 = 2 And My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                    DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, My.Forms.Form_Opcje.NUD_Odstep12.Value)
                End If
                If d = 2 And My.Forms.Form_Glowna.ButtonX_12.Checked And Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) And i1 = 1 And My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                    DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, My.Forms.Form_Opcje.NUD_Odstep12.Value)
                End If
            End If
            ' CurrentMode \ 2 is an integer division in VB. With an odd strip count the XPosition
            ' ruler follows strip CurrentMode \ 2, where the layout puts the centre gap.
            If i1 = Imposition.LayoutCalculator.CurrentMode \ 2 And SettingsExport.SettingsExporter.XPosition > 0 Then
                DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExport.SettingsExporter.XPosition)
            End If
            ' y grows by StripWidth on each pass, so 3 strips of 100 give y = 300. The gap and
            ' XPosition segments are not part of y and are added to the totals separately.
            y = y + App.Geometry.ImpositionState.StripWidth
        Next

        ' Closes the top row with the right margin group, the mirror of the left group drawn
        ' before the loop.
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, PageMarginRight + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength)

        'Granice składek w marginesach APS dla NI
        If My.Forms.Form_Glowna.ButtonX_12.Checked _
            And (Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) _
                  Or Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088)) Then
            ' The total adds the gap whenever ButtonX_12 and either mode hold, whatever d and
            ' rm_Marki are.
            w = My.Forms.Form_Opcje.NUD_Odstep12.Value
        Else
            w = 0
        End If

        ' The total line starts where the left margin group ends and runs 6 units below the row.
        ' Its length is strip span plus centre gap plus w, so y 300, XPosition 8 and w 4 give 312.
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), PageMarginLeft + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength, CurrentY + 6, y + SettingsExport.SettingsExporter.XPosition + w)

        ' The bottom row is measured up from the paper's bottom: PaperHeightAdjust less the sheet
        ' offset, PlateIndexC and a fixed 23.
        CurrentY = PageMarginTop + App.Geometry.ImpositionState.PaperHeightAdjust - App.Geometry.ImpositionState.SheetOffsetY - App.Geometry.ImpositionState.PlateIndexC - 10 - 13
        ' As at the top, the bar height and offset are taken off only when both the bottom-bar
        ' switch and the bars switch are on.
        If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value And My.Forms.Znaczniki_Paski.sb_PASKI.Value Then
            CurrentY = CurrentY - SettingsExport.SettingsExporter.ColorBarHeightMm - My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
        End If
        ' Unlike the top row, this left margin group also includes BleedLeft.
        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), 0, CurrentY, PageMarginLeft + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength + BleedLeft)

        ' c and s are the first and last clamp index, and the later checks win if several buttons
        ' are checked. ButtonX_2 and ButtonX_4 give 1..1, ButtonX_8 gives 3..3, ButtonX_12 gives
        ' 4..5 and ButtonX_16 gives 5..7. With none checked both stay 0 and the loop runs once for
        ' index 0.
        s = 0 : c = 0
        If My.Forms.Form_Glowna.ButtonX_2.Checked Then c = 1 : s = 1
        If My.Forms.Form_Glowna.ButtonX_4.Checked Then c = 1 : s = 1
        If My.Forms.Form_Glowna.ButtonX_8.Checked Then c = 3 : s = 3
        If My.Forms.Form_Glowna.ButtonX_12.Checked Then c = 4 : s = 5
        If My.Forms.Form_Glowna.ButtonX_16.Checked Then c = 5 : s = 7
        ' Index l reads column l + 4 of DataGridView_Skladka_M and the column named by l in
        ' DataGridView_Obroty_M, both at SignatureRowIndex. Except under ButtonX_2, index l + 1 is
        ' read too, so those columns must exist up to s + 1.
        For l = c To s

            ' The parity of the Skladka_M value picks how the rotation maps to RightSpacing. Even
            ' values map 0 to Sw and 18 to Sz, and odd values swap those two. In both cases 91
            ' gives Sg and 27 gives Sd. Any other rotation leaves RightSpacing at its previous
            ' value, possibly from an earlier pass or call.
            If My.Forms.Form_Glowna.DataGridView_Skladka_M(l + 4, SignatureRowIndex).Value Mod 2 = 0 Then
                'rysowanie zacisku średniego DOT HI 
                If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(l).ToString, SignatureRowIndex).Value = 0 Then
                    RightSpacing = My.Forms.Form_Glowna.NUD_Sw_m.Value
                End If
                If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(l).ToString, SignatureRowIndex).Value = 18 Then
                    RightSpacing = My.Forms.Form_Glowna.NUD_Sz_m.Value
                End If
                If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(l).ToString, SignatureRowIndex).Value = 91 Then
                    RightSpacing = My.Forms.Form_Glowna.NUD_Sg_m.Value
                End If
                If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(l).ToString, SignatureRowIndex).Value = 27 Then
                    RightSpacing = My.Forms.Form_Glowna.NUD_Sd_m.Value
                End If
            Else
                'rysowanie zacisku średniego NI HD dla skladek nie podzielnych przez 2
                If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(l).ToString, SignatureRowIndex).Value = 0 Then
                    RightSpacing = My.Forms.Form_Glowna.NUD_Sz_m.Value
                End If
                If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(l).ToString, SignatureRowIndex).Value = 18 Then
                    RightSpacing = My.Forms.Form_Glowna.NUD_Sw_m.Value
                End If
                If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(l).ToString, SignatureRowIndex).Value = 91 Then
                    RightSpacing = My.Forms.Form_Glowna.NUD_Sg_m.Value
                End If
                If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(l).ToString, SignatureRowIndex).Value = 27 Then
                    RightSpacing = My.Forms.Form_Glowna.NUD_Sd_m.Value
                End If
            End If

            'rysowanie zacisku dolnego
            If Not My.Forms.Form_Glowna.ButtonX_2.Checked Then

                ' The lower clamp reads index l + 1 and maps the other way round. Even values give
                ' 0 Sz and 18 Sw, odd values give 0 Sw and 18 Sz. In both cases 91 takes Sd and 27
                ' takes Sg, the reverse of RightSpacing. Unmatched rotations keep the previous
                ' LeftSpacing.
                If My.Forms.Form_Glowna.DataGridView_Skladka_M(l + 1 + 4, SignatureRowIndex).Value Mod 2 = 0 Then
                    If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(l + 1).ToString, SignatureRowIndex).Value = 0 Then
                        LeftSpacing = My.Forms.Form_Glowna.NUD_Sz_m.Value
                    End If
                    If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(l + 1).ToString, SignatureRowIndex).Value = 18 Then
                        LeftSpacing = My.Forms.Form_Glowna.NUD_Sw_m.Value
                    End If
                    If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(l + 1).ToString, SignatureRowIndex).Value = 91 Then
                        LeftSpacing = My.Forms.Form_Glowna.NUD_Sd_m.Value
                    End If
                    If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(l + 1).ToString, SignatureRowIndex).Value = 27 Then
                        LeftSpacing = My.Forms.Form_Glowna.NUD_Sg_m.Value
                    End If
                Else
                    'rysowanie zacisku śr dolnego NI dla skladek nie podzielnych przez 2
                    If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(l + 1).ToString, SignatureRowIndex).Value = 0 Then
                        LeftSpacing = My.Forms.Form_Glowna.NUD_Sw_m.Value
                    End If
                    If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(l + 1).ToString, SignatureRowIndex).Value = 18 Then
                        LeftSpacing = My.Forms.Form_Glowna.NUD_Sz_m.Value
                    End If
                    If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(l + 1).ToString, SignatureRowIndex).Value = 91 Then
                        LeftSpacing = My.Forms.Form_Glowna.NUD_Sd_m.Value
                    End If
                    If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(l + 1).ToString, SignatureRowIndex).Value = 27 Then
                        LeftSpacing = My.Forms.Form_Glowna.NUD_Sg_m.Value
                    End If
                End If
            End If


            'rysowanie zacisków poziomych
            If My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(l).ToString, SignatureRowIndex).Value = 0 _
                Or My.Forms.Form_Glowna.DataGridView_Obroty_M(CStr(l).ToString, SignatureRowIndex).Value = 18 Then
                ' Rotations 0 and 18 take GuideOffsetE, and every other value takes GuideOffsetF.
                ' _pageWidth keeps the last pass's value, which the closing segment after the loop
                ' draws again.
                _pageWidth = App.Geometry.ImpositionState.GuideOffsetE
            Else
                _pageWidth = App.Geometry.ImpositionState.GuideOffsetF
            End If

            ' Each clamp draws its page width, then, unless ButtonX_2 is checked, the sum of both
            ' spacings after it.
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, _pageWidth)
            'rysowanie zacisków pionowych
            If Not My.Forms.Form_Glowna.ButtonX_2.Checked Then
                'pierwszy zacisk
                If My.Forms.Form_Glowna.ButtonX_4.Checked Then
                    ' ButtonX_4 runs only l = 1 and ButtonX_8 only l = 3, so both always add
                    ' XPosition. ButtonX_16 adds it only after l = 6, the middle of 5..7.
                    If l = 1 Then
                        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, RightSpacing + LeftSpacing + SettingsExport.SettingsExporter.XPosition)
                    Else
                        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, RightSpacing + LeftSpacing)
                    End If
                End If
                If My.Forms.Form_Glowna.ButtonX_8.Checked Then
                    'pierwszy zacisk
                    If l = 3 Then
                        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, RightSpacing + LeftSpacing + SettingsExport.SettingsExporter.XPosition)
                    Else
                        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, RightSpacing + LeftSpacing)
                    End If
                End If
                If My.Forms.Form_Glowna.ButtonX_12.Checked Then

                    ' w is reset for each clamp and set to the gap in the same cases as the strip
                    ' row, with clamp l matching strip l - 3. For example, mode 76062 with d = 1
                    ' puts the gap after clamp 5, as it did after strip 2.
                    w = 0
                    If d = 1 And Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) And l = 5 Then
                        w = My.Forms.Form_Opcje.NUD_Odstep12.Value
                    End If
                    If d = 2 And Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) And l = 4 And My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                        w = My.Forms.Form_Opcje.NUD_Odstep12.Value
                    End If
                    If d = 2 And Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) And l = 5 And My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                        w = My.Forms.Form_Opcje.NUD_Odstep12.Value
                    End If

                    If d = 1 And Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) And l = 4 Then
                        w = My.Forms.Form_Opcje.NUD_Odstep12.Value
                    End If
                    If d = 2 And Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) And l = 5 And My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                        w = My.Forms.Form_Opcje.NUD_Odstep12.Value
                    End If

                    If d = 2 And Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) And l = 4 And My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                        w = My.Forms.Form_Opcje.NUD_Odstep12.Value
                    End If

                    ' Under ButtonX_12, XPosition is added on both clamps 4 and 5, while the other
                    ' layouts add it once.
                    DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, RightSpacing + LeftSpacing + SettingsExport.SettingsExporter.XPosition + w)
                End If
                If My.Forms.Form_Glowna.ButtonX_16.Checked Then
                    If l = 6 Then
                        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, RightSpacing + LeftSpacing + SettingsExport.SettingsExporter.XPosition)
                    Else
                        DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, RightSpacing + LeftSpacing)
                    End If
                End If
            End If
        Next

        'Granice składek w marginesach APS dla NI opisy
        If My.Forms.Form_Glowna.ButtonX_12.Checked _
            And (Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) _
                 Or Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088)) Then
            ' Same total gap rule as the top row, recomputed because the loop reset w for each
            ' clamp.
            w = My.Forms.Form_Opcje.NUD_Odstep12.Value
        Else
            w = 0
        End If

        ' Without ButtonX_2, the last clamp's page width held in _pageWidth is drawn first to
        ' close the row. Under ButtonX_2 that segment is skipped.
        If Not My.Forms.Form_Glowna.ButtonX_2.Checked Then

            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, _pageWidth)
            ' This right margin group includes BleedRight, mirroring BleedLeft on the left side of
            ' this row.
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, BleedRight + PageMarginRight + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength)
            ' This line starts BleedLeft further right than the top line. It is shortened by
            ' BleedLeft + BleedRight so the two bleed rulers are not counted twice.
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), PageMarginLeft + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength + BleedLeft, CurrentY + 6, y - BleedLeft - BleedRight + SettingsExport.SettingsExporter.XPosition + w)

        Else

            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, BleedRight + PageMarginRight + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength)
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), PageMarginLeft + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength + BleedLeft, CurrentY + 6, y - BleedLeft - BleedRight + SettingsExport.SettingsExporter.XPosition + w)
        End If

        ' The third row's Y is fixed below the top row. It always includes the colour bar height
        ' and offset, whatever the bar switches, and with the 12 added next it sits 37 below
        ' PlateIndexB.
        CurrentY = PageMarginTop + SettingsExport.SettingsExporter.ColorBarHeightMm + My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB + 10 + 15
        CurrentY = CurrentY + 12


        ' BaseX is reset to 0 so the left margin parts start at the paper edge.
        BaseX = 0

        ' Each part is drawn only when it is positive, so zero or negative parts leave no ruler.
        ' The left group runs ScaleX, SheetOffsetX, SideMarginMarkLength from the edge inward.
        If App.Geometry.ImpositionState.ScaleX > 0 Then
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, App.Geometry.ImpositionState.ScaleX)
        End If

        If App.Geometry.ImpositionState.SheetOffsetX > 0 Then
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, App.Geometry.ImpositionState.SheetOffsetX)
        End If

        If App.Geometry.ImpositionState.SideMarginMarkLength > 0 Then
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, App.Geometry.ImpositionState.SideMarginMarkLength)
        End If

        ' The right group is drawn in reverse order. For example, with width 1000, PageMarginRight 5,
        ' SheetOffsetX 10, MarginWidth 15 and ScaleX 20, BaseX is 950. The widths then add up to
        ' 995, which leaves PageMarginRight at the far edge.
        BaseX = App.Geometry.ImpositionState.PaperWidthAdjust - (PageMarginRight + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength + App.Geometry.ImpositionState.ScaleX)
        ' The right group runs SideMarginMarkLength, SheetOffsetX, ScaleX, the mirror of the left
        ' group, with each part again skipped when not positive.
        If App.Geometry.ImpositionState.SideMarginMarkLength > 0 Then
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, App.Geometry.ImpositionState.SideMarginMarkLength)
        End If

        If App.Geometry.ImpositionState.SheetOffsetX > 0 Then
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, App.Geometry.ImpositionState.SheetOffsetX)
        End If

        If App.Geometry.ImpositionState.ScaleX > 0 Then
            DrawHorizontalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, App.Geometry.ImpositionState.ScaleX)
        End If

    End Sub

End Module
End Namespace
