' Draws a stack of vertical rulers down the sheet, one column at a time. Each column is placed by
' resetting the shared BaseX, and most pieces are chained from the module's CurrentY. The left
' column shows margins and full strip heights. A mirrored column on the other side shows the same
' stack trimmed by bleeds and angle offsets. Further columns split the top and bottom margins into
' bar, gap, offset and plate pieces, then show the plate-to-paper offset and the NUD_Lapki_I share
' of the bottom margin. The strip sum _dh and the CurrentY saved after the left span feed the
' later columns and the optional markers at the end, which d selects.
Imports App.Geometry
Imports SettingsExport

Namespace PrintLayout
    Partial Module StripDrawer


        ''' <summary>
        ''' d is read only in the final block. 1 uses the chb_ZMP_N_* boxes and 2 uses the
        ''' chb_ZMP_P_* boxes. Any other value still draws every ruler above but adds no markers.
        ''' The method overwrites the module's BaseX, CurrentY, NextAngleOffset and
        ''' CurrentAngleOffset, so they do not keep their earlier values after the call.
        ''' </summary>
        Public Sub DrawSheetHeightsISingleGrip(d As Integer) 'd=1 ZMP DRUKU,

            ' The left, mirrored and PASKI columns take the bottom margin from settings unless
            ' sb_PoleZadruku is checked, in which case NUD_MarginesDolny_I replaces it. The OFFSET
            ' block further down reads NUD_MarginesDolny_I directly in either case.
            Dim MARGINES_DOLNY As Single = My.Settings.MarginesDolny

            If Form_Glowna.sb_PoleZadruku.Checked = True Then MARGINES_DOLNY = Form_Glowna.NUD_MarginesDolny_I.Value

            ' The first column sits 10 + 7 past the left margin plus scale, sheet offset and side
            ' mark length. Later columns use 10 + 27, 10 + 36 and 10 + 45, and each span ruler
            ' sits 6 to the right of its column.
            BaseX = My.Settings.MarginesLewy + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + 10 + 7

            ' _dh must be filled by the first loop before either span ruler uses it. The mirrored
            ' column reuses this sum rather than adding up its own trimmed strips.
            Dim _dh As Single = 0

            ' The top strip counts only when both SB_PasekNaGorze and sb_PASKI are on. Its height
            ' is ColorBarHeightMm plus nud_OdsuniecieBrodzikow. The same pair of switches governs every top
            ' branch below.
            If Znaczniki_Paski.SB_PasekNaGorze.Value = True And Znaczniki_Paski.sb_PASKI.Value = True Then
                ' Starts at y = 0 and covers everything above the first strip. The loop then
                ' continues from the CurrentY this leaves.
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, My.Settings.MarginesGorny + SettingsExporter.ColorBarHeightMm + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB)
            Else
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, My.Settings.MarginesGorny + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB)
            End If


            For i As Integer = 1 To StripRowCount Step 1
                ' Every strip is drawn here at the full virt_BruttoV. The trimmed version is drawn
                ' in the mirrored column.
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Form_PasekWykonaj.virt_BruttoV)


                ' VB's \ divides as integers, so with an odd StripRowCount the extra StripHeightLimit
                ' segment follows strip StripRowCount \ 2. With 4 strips it follows strip 2. It is
                ' skipped when StripHeightLimit is 0 or less.
                If i = StripRowCount \ 2 And SettingsExporter.StripHeightLimit > 0 Then
                    ' With StripRowCount 1, 1 \ 2 is 0, so this never runs. The span rulers below
                    ' still add StripHeightLimit to _dh.
                    DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExporter.StripHeightLimit)
                End If

                ' Sums the strip heights for the overall span rulers at BaseX + 6. For example, 4
                ' strips of 250 give 1000. It stays 0 when StripRowCount is 0 or less.
                _dh = _dh + Form_PasekWykonaj.virt_BruttoV
            Next

            ' The bottom piece continues from the last strip. It includes the bar and gap only
            ' when the bottom bar is on.
            If Znaczniki_Paski.SB_PasekNaDole.Value = True And Znaczniki_Paski.sb_PASKI.Value = True Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, MARGINES_DOLNY + ImpositionState.SheetOffsetY + SettingsExporter.ColorBarHeightMm + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value + ImpositionState.PlateIndexB)
            Else
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, MARGINES_DOLNY + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB)
            End If

            If Znaczniki_Paski.SB_PasekNaGorze.Value = True And Znaczniki_Paski.sb_PASKI.Value = True Then
                ' The span starts where the first ruler ended and covers all strips plus
                ' StripHeightLimit. For example, 4 strips of 250 and a limit of 20 give a span of
                ' 1020.
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, My.Settings.MarginesGorny + SettingsExporter.ColorBarHeightMm + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB, _dh + SettingsExporter.StripHeightLimit)
            Else
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, My.Settings.MarginesGorny + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB, _dh + SettingsExporter.StripHeightLimit)
            End If


            ' Keeps the CurrentY left after the span, which is the bottom of the strip area. Both
            ' the PASKI bottom pieces and the final markers start from it, so it must be taken
            ' before the mirrored column moves CurrentY.
            Dim tmp_markH As Single = CurrentY

            'TOP
            BaseX = PageMarginLeft + ImpositionState.PaperWidthAdjust - ImpositionState.ScaleX - ImpositionState.SheetOffsetX - ImpositionState.SideMarginMarkLength - 10 - 13

            ' The mirrored column's top piece also includes BleedTop, so its strips start BleedTop
            ' lower than in the left column.
            If Znaczniki_Paski.SB_PasekNaGorze.Value = True And Znaczniki_Paski.sb_PASKI.Value = True Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, My.Settings.MarginesGorny + SettingsExporter.ColorBarHeightMm + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + BleedTop)
            Else
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, My.Settings.MarginesGorny + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + BleedTop)
            End If


            ' Runs StripRowCount - 1 times. Each strip is shortened by both angle offsets, and the
            ' gap is drawn as its own segment. Example: virt_BruttoV 250 and NUD_Sl_i 3 give a 244
            ' strip and a 6 gap. The last strip is drawn after the loop with no gap.
            NextAngleOffset = Form_Glowna.NUD_Sl_i.Value
            CurrentAngleOffset = Form_Glowna.NUD_Sl_i.Value
            For i As Integer = 1 To StripRowCount - 1 Step 1

                ' With NUD_Sl_i at 0, strips are full height and gaps have zero length, except the
                ' gap carrying StripHeightLimit.
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Form_PasekWykonaj.virt_BruttoV - NextAngleOffset - CurrentAngleOffset)
                ' Same rule as the left column. The gap after strip StripRowCount \ 2 also carries
                ' StripHeightLimit. Other gaps get just the two angle offsets.
                If i = StripRowCount \ 2 Then
                    ' Unlike the left column there is no > 0 test, so with StripHeightLimit 0 this
                    ' gap is just the two offsets.
                    DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, NextAngleOffset + CurrentAngleOffset + SettingsExporter.StripHeightLimit)
                Else
                    DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, CurrentAngleOffset + NextAngleOffset)
                End If


            Next


            ' With StripRowCount 1 the loop does not run, so the offsets subtracted here are the ones
            ' set before it.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Form_PasekWykonaj.virt_BruttoV - NextAngleOffset - CurrentAngleOffset)

            If Znaczniki_Paski.SB_PasekNaDole.Value = True And Znaczniki_Paski.sb_PASKI.Value = True Then
                ' The bottom piece adds BleedBottom, so bleed is accounted for at both ends of
                ' this column.
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, BleedBottom + MARGINES_DOLNY + SettingsExporter.ColorBarHeightMm + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexC)
            Else
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, BleedBottom + MARGINES_DOLNY + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexC)
            End If

            If Znaczniki_Paski.SB_PasekNaGorze.Value = True And Znaczniki_Paski.sb_PASKI.Value = True Then
                ' Unlike the left span, this one starts below BleedTop and leaves out both
                ' BleedTop and BleedBottom.
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, My.Settings.MarginesGorny + SettingsExporter.ColorBarHeightMm + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + BleedTop, _dh + SettingsExporter.StripHeightLimit - BleedTop - BleedBottom)
            Else
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX + 6, My.Settings.MarginesGorny + ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + BleedTop, _dh + SettingsExporter.StripHeightLimit - BleedTop - BleedBottom)
            End If

            '############### PASKI ###########################################
            BaseX = My.Settings.MarginesLewy + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + 10 + 27
            ' The PASKI column restarts at y = 0. It first marks PageMarginTop as a whole, and its
            ' parts then follow from where that ruler ends.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, 0, PageMarginTop)
            ' Zero-height pieces are skipped. Going down from PageMarginTop, the top pieces run
            ' ColorBarHeightMm, gap, SheetOffsetY, PlateIndexB.
            If Znaczniki_Paski.SB_PasekNaGorze.Value = True And Znaczniki_Paski.sb_PASKI.Value = True And SettingsExporter.ColorBarHeightMm > 0 Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExporter.ColorBarHeightMm)
            End If

            If Znaczniki_Paski.SB_PasekNaGorze.Value = True And Znaczniki_Paski.sb_PASKI.Value = True And Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value > 0 Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
            End If

            ' The SheetOffsetY and PlateIndexB pieces ignore the bar switches and are drawn
            ' whenever they are positive.
            If ImpositionState.SheetOffsetY > 0 Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.SheetOffsetY)
            If ImpositionState.PlateIndexB > 0 Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.PlateIndexB)


            ' Jumps back to the bottom of the strip area saved earlier, leaving the middle of this
            ' column empty.
            CurrentY = tmp_markH


            ' The bottom pieces mirror the top ones: PlateIndexC, SheetOffsetY, gap, ColorBarHeightMm, then
            ' the bottom margin.
            If ImpositionState.PlateIndexC > 0 Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.PlateIndexC)

            If ImpositionState.SheetOffsetY > 0 Then DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, ImpositionState.SheetOffsetY)

            If Znaczniki_Paski.SB_PasekNaDole.Value = True And Znaczniki_Paski.sb_PASKI.Value = True And Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value > 0 Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
            End If

            If Znaczniki_Paski.SB_PasekNaDole.Value = True And Znaczniki_Paski.sb_PASKI.Value = True And SettingsExporter.ColorBarHeightMm > 0 Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, SettingsExporter.ColorBarHeightMm)
            End If

            ' The bottom margin closes the column and is drawn even when it is 0.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, MARGINES_DOLNY)

            'OFFSET?
            BaseX = PageMarginLeft + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + 10 + 36

            ' The OFFSET column restarts at the top of the sheet.
            CurrentY = 0

            ' dh_max is how much the virtual layout height exceeds the plate height. For example,
            ' Final_VPZ 760 and plate 720 give 40. An unchecked sb_RozmiarMakiety forces it to 0,
            ' and a negative value is not drawn.
            Dim dh_max As Single = Form_Glowna.Final_VPZ - Form_Glowna.NUD_RPlyty_Wys_I.Value
            If Form_Glowna.sb_RozmiarMakiety.Checked = False Then
                dh_max = 0
            End If

            If dh_max > 0 Then
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, dh_max)
            End If

            ' This piece is plate height minus paper height minus the part of the bottom margin
            ' beyond NUD_Lapki_I. For example, plate 720, paper 690, margin 15 and Lapki 5 give
            ' 720 - 690 - 10 = 20.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - (Form_Glowna.NUD_MarginesDolny_I.Value - Form_Glowna.NUD_Lapki_I.Value))
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Form_Glowna.NUD_Lapki_I.Value)

            If Znaczniki_Paski.SB_PasekNaGorze.Value = True And Znaczniki_Paski.sb_PASKI.Value = True Then


                ' In both branches the last piece reduces to PageMarginTop - dh_max + margin - 2 ×
                ' Lapki - (plate - paper), plus bar and gap in this branch. The pieces from y = 0
                ' therefore add up to exactly PageMarginTop (plus bar and gap) whenever dh_max is
                ' not negative. With the numbers above and PageMarginTop 60: 0 + 20 + 5 + 35 = 60.
                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, PageMarginTop - dh_max + SettingsExporter.ColorBarHeightMm + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value - Form_Glowna.NUD_Lapki_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value - (Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value - (Form_Glowna.NUD_MarginesDolny_I.Value - Form_Glowna.NUD_Lapki_I.Value)))

            Else


                DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, PageMarginTop - dh_max - Form_Glowna.NUD_Lapki_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value - (Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value - (Form_Glowna.NUD_MarginesDolny_I.Value - Form_Glowna.NUD_Lapki_I.Value)))

            End If

            Dim REAL_Y_R As Single = 0
            ' The reference height is the virtual layout height when sb_RozmiarMakiety is checked,
            ' otherwise the plate height. This is the same switch that decides dh_max.
            If Form_Glowna.sb_RozmiarMakiety.Checked = True Then
                REAL_Y_R = Form_Glowna.Final_VPZ
            Else
                REAL_Y_R = Form_Glowna.NUD_RPlyty_Wys_I.Value
            End If


            If Znaczniki_Paski.SB_PasekNaDole.Value = True And Znaczniki_Paski.sb_PASKI.Value = True Then
                CurrentY = REAL_Y_R - MARGINES_DOLNY - SettingsExporter.ColorBarHeightMm - Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
            Else
                CurrentY = REAL_Y_R - MARGINES_DOLNY
            End If

            ' The bottom margin is split into NUD_Lapki_I at its upper end and the remainder below
            ' it, which starts where the Lapki ruler leaves CurrentY. The whole margin is drawn as
            ' one ruler in the next column at 172.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, REAL_Y_R - Form_Glowna.NUD_MarginesDolny_I.Value, Form_Glowna.NUD_Lapki_I.Value)
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, CurrentY, Form_Glowna.NUD_MarginesDolny_I.Value - Form_Glowna.NUD_Lapki_I.Value)
            BaseX = My.Settings.MarginesLewy + ImpositionState.ScaleX + ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + 10 + 45
            ' Starts at the same y as the Lapki piece and ends exactly at REAL_Y_R, so it spans
            ' both pieces drawn just above.
            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), BaseX, REAL_Y_R - Form_Glowna.NUD_MarginesDolny_I.Value, Form_Glowna.NUD_MarginesDolny_I.Value)
            '##################################################################################################


            If Form_PasekWykonaj.rysowanie_ZMB = True Then


                ' Mianownik_Marginesu is the bar plus gap below the strips when the bottom bar is
                ' on, otherwise 0. Added with PlateIndexC and SheetOffsetY to the saved strip
                ' bottom, it gives the y where the PASKI bottom pieces meet the bottom margin,
                ' when those pieces are not negative. Each marker ends at that y and reaches
                ' wuz_wymiar upward.
                Dim Mianownik_Marginesu As Single = 0
                If Znaczniki_Paski.SB_PasekNaDole.Value = True And Znaczniki_Paski.sb_PASKI.Value = True Then
                    Mianownik_Marginesu = SettingsExporter.ColorBarHeightMm + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
                End If

                ' chb_ZMP_N_LR turns on both markers, while chb_ZMP_N_L or chb_ZMP_N_R turns on
                ' one side only.
                If d = 1 Then 'ZMP DRUKU

                    ' In the virtual case the paper is centred on Final_HPZ. With Final_HPZ 1000
                    ' and paper width 700, the markers sit at x = 150 and x = 850.
                    If Form_Glowna.sb_RozmiarMakiety.Checked = True Then '' VIRTUAL

                        'lewa
                        If Form_Opcje.chb_ZMP_N_LR.Checked = True Or Form_Opcje.chb_ZMP_N_L.Checked = True Then
                            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), ((Form_Glowna.Final_HPZ - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2), tmp_markH + Mianownik_Marginesu + ImpositionState.PlateIndexC + ImpositionState.SheetOffsetY - Form_PasekWykonaj.wuz_wymiar, Form_PasekWykonaj.wuz_wymiar)
                        End If

                        'prawa
                        If Form_Opcje.chb_ZMP_N_LR.Checked = True Or Form_Opcje.chb_ZMP_N_R.Checked = True Then
                            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), Form_Glowna.Final_HPZ - (Form_Glowna.Final_HPZ - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2, tmp_markH + Mianownik_Marginesu + ImpositionState.PlateIndexC + ImpositionState.SheetOffsetY - Form_PasekWykonaj.wuz_wymiar, Form_PasekWykonaj.wuz_wymiar)
                        End If

                    Else '' REAL

                        'lewa

                        If Form_Opcje.chb_ZMP_N_LR.Checked = True Or Form_Opcje.chb_ZMP_N_L.Checked = True Then
                            ' The real case centres the paper on the plate width NUD_RPlyty_Szer_I
                            ' instead, using the same formulas as the virtual case.
                            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), (Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2, tmp_markH + Mianownik_Marginesu + ImpositionState.PlateIndexC + ImpositionState.SheetOffsetY - Form_PasekWykonaj.wuz_wymiar, Form_PasekWykonaj.wuz_wymiar)

                        End If

                        'prawa
                        If Form_Opcje.chb_ZMP_N_LR.Checked = True Or Form_Opcje.chb_ZMP_N_R.Checked = True Then
                            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), Form_Glowna.NUD_RPlyty_Szer_I.Value - ((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2), tmp_markH + Mianownik_Marginesu + ImpositionState.PlateIndexC + ImpositionState.SheetOffsetY - Form_PasekWykonaj.wuz_wymiar, Form_PasekWykonaj.wuz_wymiar)
                        End If

                    End If

                End If


                ' Draws the same markers as d = 1, positioned the same way, but governed by the
                ' chb_ZMP_P_* boxes. Since d holds one value, only one of the two blocks can run.
                If d = 2 Then 'ZMP PROOF

                    If Form_Glowna.sb_RozmiarMakiety.Checked = True Then '' VIRTUAL

                        'lewa
                        If Form_Opcje.chb_ZMP_P_LR.Checked = True Or Form_Opcje.chb_ZMP_P_L.Checked = True Then
                            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), ((Form_Glowna.Final_HPZ - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2), tmp_markH + Mianownik_Marginesu + ImpositionState.PlateIndexC + ImpositionState.SheetOffsetY - Form_PasekWykonaj.wuz_wymiar, Form_PasekWykonaj.wuz_wymiar)
                        End If

                        'prawa
                        If Form_Opcje.chb_ZMP_P_LR.Checked = True Or Form_Opcje.chb_ZMP_P_R.Checked = True Then
                            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), Form_Glowna.Final_HPZ - ((Form_Glowna.Final_HPZ - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2), tmp_markH + Mianownik_Marginesu + ImpositionState.PlateIndexC + ImpositionState.SheetOffsetY - Form_PasekWykonaj.wuz_wymiar, Form_PasekWykonaj.wuz_wymiar)
                        End If

                    Else '' REAL


                        'lewa
                        If Form_Opcje.chb_ZMP_P_LR.Checked = True Or Form_Opcje.chb_ZMP_P_L.Checked = True Then
                            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), (Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2, tmp_markH + Mianownik_Marginesu + ImpositionState.PlateIndexC + ImpositionState.SheetOffsetY - Form_PasekWykonaj.wuz_wymiar, Form_PasekWykonaj.wuz_wymiar)
                        End If


                        'prawa

                        If Form_Opcje.chb_ZMP_P_LR.Checked = True Or Form_Opcje.chb_ZMP_P_R.Checked = True Then
                            DrawVerticalRuler(StringTable.StringTable.LookupString(56918), Form_Glowna.NUD_RPlyty_Szer_I.Value - ((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2), tmp_markH + Mianownik_Marginesu + ImpositionState.PlateIndexC + ImpositionState.SheetOffsetY - Form_PasekWykonaj.wuz_wymiar, Form_PasekWykonaj.wuz_wymiar)
                        End If

                    End If

                End If

            End If

        End Sub

    End Module
End Namespace
