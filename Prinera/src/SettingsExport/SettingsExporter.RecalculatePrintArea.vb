' Computes the printable area of the sheet, and the paper size shown to the user, from the sheet's
' guide offsets, the mark types switched on and the active source tab, but only while
' ImpositionState.IsWatermarkEnabled is set. First it takes each mark's length from its controls
' and keeps the largest per side in SheetOffsetX/Y. It then adds those offsets to the layout size,
' which is summed per grid column and row on "Rozkładówka" and is cell pitch times count on
' "Płasko". A second pass adds color bar clearances, builds the size labels and ribbon title, and
' calls Form_Glowna.Oblicz_pole_zadruku_offset and Refresh. All results go into ImpositionState
' and module fields such as MarginTop, XPosition, StripHeightLimit and OffsetX/OffsetY, which
' later steps read back, so the order of the blocks matters.
Imports App.Geometry
Imports Imposition
Imports KeyHandling


Namespace SettingsExport
    Partial Module SettingsExporter

#Region "Selekcja zaznaczników"

        ''' <summary>
        ''' When ImpositionState.IsWatermarkEnabled is false the body is skipped entirely, so no
        ''' state is updated and the form is not refreshed.
        ''' </summary>
        Public Sub RecalculatePrintArea() 'Obliczanie pola zadruku

            If ImpositionState.IsWatermarkEnabled Then
                ' These locals hold the Netto and Brutto mark lengths. They stay 0 when a toggle
                ' is off, so they drop out of the maximums taken at SheetOffsetX and SheetOffsetY.
                Dim Bruttolp As Integer = 0
                Dim BruttoGD As Integer = 0
                Dim NettoLP As Integer = 0
                Dim NettoGD As Integer = 0

                ' Runs before any guide offset or print area value below is derived.
                LayoutCalculator.UpdateBindingFlags()

                ' On "Płasko", GuideOffsetG/H become the pitch of one cell: the net offset plus
                ' the two margin spinners on that axis. For example, E = 100 with Sz = 3 and Sw =
                ' 3 gives G = 106. These pitches are multiplied by LayoutCalculator.CurrentMode
                ' and ColumnCount further down.
                If ActiveSourceTab = "Płasko" Then
                    ImpositionState.GuideOffsetA = ImpositionState.GuideOffsetE
                    ImpositionState.GuideOffsetB = ImpositionState.GuideOffsetF
                    ImpositionState.GuideOffsetG = ImpositionState.GuideOffsetE + Form_Glowna.NUD_Sz_m.Value + Form_Glowna.NUD_Sw_m.Value
                    ImpositionState.GuideOffsetH = ImpositionState.GuideOffsetF + Form_Glowna.NUD_Sg_m.Value + Form_Glowna.NUD_Sd_m.Value
                End If
                ' In preview mode the _i net spinners are used, and the margin pairs are swapped:
                ' Sd+Sg goes to G instead of Sl+Sp. This matches the swap in the column and row
                ' loops further down.
                If ActiveSourceTab = "Rozkładówka" AndAlso Not ImpositionState.IsGripperSingleMode Then
                    If Not IsPreviewMode Then
                        ImpositionState.GuideOffsetA = CSng(Form_Glowna.NUD_HNetto_m.Value)
                        ImpositionState.GuideOffsetB = CSng(Form_Glowna.NUD_VNetto_m.Value)
                        ImpositionState.GuideOffsetG = ImpositionState.GuideOffsetC + Form_Glowna.NUD_Sl_i.Value + Form_Glowna.NUD_Sp_i.Value
                        ImpositionState.GuideOffsetH = ImpositionState.GuideOffsetD + Form_Glowna.NUD_Sd_i.Value + Form_Glowna.NUD_Sg_i.Value
                    End If
                    If IsPreviewMode Then
                        ImpositionState.GuideOffsetA = CSng(Form_Glowna.NUD_HNetto_i.Value)
                        ImpositionState.GuideOffsetB = CSng(Form_Glowna.NUD_VNetto_i.Value)
                        ImpositionState.GuideOffsetG = ImpositionState.GuideOffsetC + Form_Glowna.NUD_Sd_i.Value + Form_Glowna.NUD_Sg_i.Value
                        ImpositionState.GuideOffsetH = ImpositionState.GuideOffsetD + Form_Glowna.NUD_Sl_i.Value + Form_Glowna.NUD_Sp_i.Value
                    End If
                End If


                ' ColumnIndexA carries the nud_PaserySrednica value, rounded by CInt, or 0 when
                ' the Pasery toggle is off. It then decides RowIndexA (vertical) and SheetIndexA
                ' (horizontal).
                If Form_Glowna.ButtonX_ZnacznikiPasery.Checked = False Then
                    ImpositionState.ColumnIndexA = 0
                Else
                    ImpositionState.ColumnIndexA = CInt(Znaczniki_Pasery.nud_PaserySrednica.Value)
                End If


                ' Each side takes the diameter only if its side-length spinner is above zero. When
                ' sb_PaseryNarozneIKrawedziowe is off, both sides get the diameter regardless.
                ' Example: diameter 4, LongBok 0, ShortBok 3, switch on gives RowIndexA 0 and
                ' SheetIndexA 4.
                If ImpositionState.ColumnIndexA > 0 Then
                    If Znaczniki_Pasery.nud_PaseryLongBok.Value > 0 Then
                        ImpositionState.RowIndexA = ImpositionState.ColumnIndexA
                    Else
                        ImpositionState.RowIndexA = 0
                    End If

                    If Znaczniki_Pasery.nud_PaseryShortBok.Value > 0 Then
                        ImpositionState.SheetIndexA = ImpositionState.ColumnIndexA
                    Else
                        ImpositionState.SheetIndexA = 0
                    End If

                    If Not Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value Then
                        ImpositionState.SheetIndexA = ImpositionState.ColumnIndexA
                        ImpositionState.RowIndexA = ImpositionState.ColumnIndexA
                    End If
                Else
                    ImpositionState.RowIndexA = 0
                    ImpositionState.SheetIndexA = 0
                End If


                ' The LP lengths feed the horizontal offset and the GD lengths feed the vertical
                ' one. CInt rounds fractional spinner values.
                If Form_Glowna.ButtonX_ZnacznikiNetto.Checked = False Then
                    NettoLP = 0
                    NettoGD = 0
                Else
                    NettoLP = CInt(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value)
                    NettoGD = CInt(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)
                End If

                If Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = False Then
                    Bruttolp = 0
                    BruttoGD = 0
                Else
                    Bruttolp = CInt(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value)
                    BruttoGD = CInt(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value)
                End If

                ' SheetOffsetX ends as the largest of NettoLP, SheetIndexA and Bruttolp. For
                ' example, 3, 4 and 5 give 5, so marks of different types share one band rather
                ' than stacking.
                ImpositionState.SheetOffsetX = NettoLP

                If ImpositionState.SheetOffsetX < ImpositionState.SheetIndexA Then
                    ImpositionState.SheetOffsetX = ImpositionState.SheetIndexA
                End If

                If ImpositionState.SheetOffsetX < Bruttolp Then
                    ImpositionState.SheetOffsetX = Bruttolp
                End If


                ' Same maximum for the vertical band, taken from NettoGD, RowIndexA and BruttoGD.
                ImpositionState.SheetOffsetY = NettoGD

                If ImpositionState.SheetOffsetY < ImpositionState.RowIndexA Then
                    ImpositionState.SheetOffsetY = ImpositionState.RowIndexA
                End If

                If ImpositionState.SheetOffsetY < BruttoGD Then
                    ImpositionState.SheetOffsetY = BruttoGD
                End If

                ' DefaultScale becomes nonzero only through the MarginLeft table below, and only
                ' when the description is on the side.
                ImpositionState.DefaultScale = 0
                If Form_Glowna.ButtonX_ZnacznikiOpis.Checked = False Then
                    ImpositionState.DefaultScale = 0
                End If

                ' When none of the four description position boxes is checked, chb_OpisNaBoku is
                ' switched on in the UI. After this line at least one position is always set.
                If Not Znaczniki_Opis.chb_OpisNaGorze.Checked And Not Znaczniki_Opis.chb_OpisNaBoku.Checked And Not Znaczniki_Opis.chb_OpisNaWPoziomej.Checked And Not Znaczniki_Opis.chb_OpisNaWPionowej.Checked Then
                    Znaczniki_Opis.chb_OpisNaBoku.Checked = True
                End If

                ' MarginLeft must equal 5, 7, 10, 12 or 14 exactly; any other value leaves
                ' DefaultScale at 0. MarginTop set here to 14 can still be replaced by the later
                ' description blocks, because the last matching assignment wins.
                If Form_Glowna.ButtonX_ZnacznikiOpis.Checked And Znaczniki_Opis.chb_OpisNaBoku.Checked Then
                    If MarginLeft = 5.0! Then ImpositionState.DefaultScale = 2
                    If MarginLeft = 7.0! Then ImpositionState.DefaultScale = 2
                    If MarginLeft = 10.0! Then ImpositionState.DefaultScale = 3
                    If MarginLeft = 12.0! Then ImpositionState.DefaultScale = 4
                    If MarginLeft = 14.0! Then ImpositionState.DefaultScale = 5
                    MarginTop = 14.0!
                End If
                ' Maps the vertical mark band to MarginTop: 2 gives 7, 3 gives 10, 4 gives 12, and
                ' 5 or more gives 14. Values 0 and 1 leave MarginTop as it was.
                If Form_Glowna.ButtonX_ZnacznikiOpis.Checked And Znaczniki_Opis.chb_OpisNaGorze.Checked Then
                    If ImpositionState.SheetOffsetY = 2 Then MarginTop = 7.0!
                    If ImpositionState.SheetOffsetY = 3 Then MarginTop = 10.0!
                    If ImpositionState.SheetOffsetY = 4 Then MarginTop = 12.0!
                    If ImpositionState.SheetOffsetY >= 5 Then MarginTop = 14.0!
                End If

                ' The description width counts only when it is wider than the horizontal mark
                ' band. For example, MarginLeft 10 gives DefaultScale 3; SheetOffsetX 4 then drops
                ' it to 0, while SheetOffsetX 2 keeps 3.
                If ImpositionState.SheetOffsetX >= ImpositionState.DefaultScale Then ImpositionState.DefaultScale = 0

                ' A single MarkOffsetMargin value feeds the top, bottom and side margin-mark
                ' contributions alike.
                If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then
                    ImpositionState.PlateIndexB = ImpositionState.MarkOffsetMargin
                    ImpositionState.PlateIndexC = ImpositionState.MarkOffsetMargin
                    ImpositionState.SideMarginMarkLength = ImpositionState.MarkOffsetMargin
                Else
                    ImpositionState.PlateIndexB = 0
                    ImpositionState.PlateIndexC = 0
                    ImpositionState.SideMarginMarkLength = 0
                End If

                ' First pass of the three edge offsets, without color bar clearance. The print
                ' area sums below use these values; the offsets are rebuilt once the bars are
                ' known.
                ImpositionState.CropOffsetLeft = ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + ImpositionState.DefaultScale
                ImpositionState.ExtraOffsetTop = ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB
                ImpositionState.ComputedBaseOffset = ImpositionState.SheetOffsetY + ImpositionState.PlateIndexC
                ' In gripper single mode both flags start true and SummarizeAllGroups runs before
                ' the FoldType tests. Each FoldType and option pair then clears one or both flags;
                ' for example, type 2 with FoldOptionA clears both, and type 1 with FoldOptionA
                ' clears only IsDirty. Outside this mode the flags keep the values they had before
                ' the call.
                If ImpositionState.IsGripperSingleMode Then
                    IsLoadComplete = True
                    IsDirty = True
                    SheetData.SummarizeAllGroups()

                    If SheetData.FoldType = 2 And SheetData.FoldOptionA Then
                        IsLoadComplete = False
                        IsDirty = False
                    End If
                    If SheetData.FoldType = 2 And SheetData.FoldOptionB Then
                        IsDirty = False
                    End If

                    If SheetData.FoldType = 1 And SheetData.FoldOptionC Then
                        IsLoadComplete = False
                        IsDirty = False
                    End If
                    If SheetData.FoldType = 1 And SheetData.FoldOptionA Then
                        IsDirty = False
                    End If

                    If SheetData.FoldType = 3 And SheetData.FoldOptionB Then
                        IsLoadComplete = False
                        IsDirty = False
                    End If
                    If SheetData.FoldType = 3 And SheetData.FoldOptionD Then
                        IsDirty = False
                    End If
                    If SheetData.FoldType = 3 And SheetData.FoldOptionE Then
                        IsDirty = False
                    End If
                End If

                ' XPosition is the horizontal strip allowance, MarkLineWidth or 0.
                ' StripHeightLimit is the vertical one, taken from nud_WycinkaPozioma or 0. Both
                ' are added into the print area sums below.
                If IsLoadComplete Then
                    XPosition = ImpositionState.MarkLineWidth
                Else
                    XPosition = 0
                End If

                If IsDirty Then
                    StripHeightLimit = Znaczniki_Wycinka.nud_WycinkaPozioma.Value
                Else
                    StripHeightLimit = 0
                End If

                ' Turning sb_WYCINKA off overrides whatever the flags and fold logic decided, and
                ' zeroes both strip allowances.
                If Not Znaczniki_Wycinka.sb_WYCINKA.Value Then
                    IsLoadComplete = False
                    IsDirty = False
                    XPosition = 0
                    StripHeightLimit = 0
                End If

                ' Same 2/3/4/5+ to 7/10/12/14 mapping as above, applied to the strip sizes.
                ' Because these blocks run last, they win over earlier MarginTop assignments.
                If Form_Glowna.ButtonX_ZnacznikiOpis.Checked And Znaczniki_Opis.chb_OpisNaWPoziomej.Checked Then
                    If StripHeightLimit = 2 Then MarginTop = 7.0!
                    If StripHeightLimit = 3 Then MarginTop = 10.0!
                    If StripHeightLimit = 4 Then MarginTop = 12.0!
                    If StripHeightLimit >= 5 Then MarginTop = 14.0!
                End If

                If Form_Glowna.ButtonX_ZnacznikiOpis.Checked And Znaczniki_Opis.chb_OpisNaWPionowej.Checked Then
                    If XPosition = 2 Then MarginTop = 7.0!
                    If XPosition = 3 Then MarginTop = 10.0!
                    If XPosition = 4 Then MarginTop = 12.0!
                    If XPosition >= 5 Then MarginTop = 14.0!
                End If


                ' On "Rozkładówka" without gripper single mode, cells can differ, so the size is
                ' summed from per-column and per-row grid values instead of pitch times count.
                If ActiveSourceTab = "Rozkładówka" Then
                    If Not ImpositionState.IsGripperSingleMode Then
                        Dim iil As Integer = 0
                        Dim ikk As Integer = 0

                        Dim SumH1 As Single
                        Dim SumL1 As Single

                        ' Each column pitch is ScaleGrid plus two margins plus CellWidthGrid. For
                        ' example, 100 + 3 + 3 + 5 = 111, and two such columns give SumH1 = 222.
                        ' Width is then SumH1 + 2 × CropOffsetLeft + XPosition, such as 222 + 10 +
                        ' 0 = 232. When PlateColumnsCount is 0 the loop does not run and SumH1
                        ' stays 0. GuideOffsetA/G keep the last column's values afterwards.
                        For iil = 1 To ImpositionState.PlateColumnsCount
                            ImpositionState.GuideOffsetA = ImpositionState.ScaleGrid(iil, 0)

                            If Not IsPreviewMode Then
                                ImpositionState.GuideOffsetG = ImpositionState.GuideOffsetA + Form_Glowna.NUD_Sl_i.Value + Form_Glowna.NUD_Sp_i.Value + ImpositionState.CellWidthGrid(iil, 0)
                            End If
                            If IsPreviewMode Then
                                ImpositionState.GuideOffsetG = ImpositionState.GuideOffsetA + Form_Glowna.NUD_Sd_i.Value + Form_Glowna.NUD_Sg_i.Value + ImpositionState.CellWidthGrid(iil, 0)
                            End If

                            SumH1 += ImpositionState.GuideOffsetG

                        Next iil


                        'pole zadruku calkowite

                        ImpositionState.PrintAreaWidth = SumH1 + (2 * ImpositionState.CropOffsetLeft) + XPosition


                        'poszczegolne dlugosci poszczególnego arkusza

                        For ikk = 1 To ImpositionState.PlateRowCount
                            ' Rows mirror the column loop, using OffsetGrid and CellHeightGrid
                            ' with the margin pairs swapped in preview mode. Height is SumL1 plus
                            ' both vertical edge offsets plus StripHeightLimit.
                            ImpositionState.GuideOffsetB = ImpositionState.OffsetGrid(ikk, 0)

                            If Not IsPreviewMode Then
                                ImpositionState.GuideOffsetH = ImpositionState.GuideOffsetB + Form_Glowna.NUD_Sd_i.Value + Form_Glowna.NUD_Sg_i.Value + ImpositionState.CellHeightGrid(ikk, 0)
                            End If
                            If IsPreviewMode Then
                                ImpositionState.GuideOffsetH = ImpositionState.GuideOffsetB + Form_Glowna.NUD_Sl_i.Value + Form_Glowna.NUD_Sp_i.Value + ImpositionState.CellHeightGrid(ikk, 0)
                            End If

                            SumL1 += ImpositionState.GuideOffsetH


                        Next ikk

                        'calkowita szerokosc pola zadruku
                        ImpositionState.PrintAreaHeight = SumL1 + (ImpositionState.ExtraOffsetTop + ImpositionState.ComputedBaseOffset) + StripHeightLimit

                        ' The cell label is colon-separated parameters. When it is Nothing (which
                        ' in VB string comparison also matches an empty string), the default is
                        ' stored back into the grid, so it persists. CBool and CDbl throw if a
                        ' field holds text that does not convert.
                        If ImpositionState.IsProcessingCanceled Then
                            If ImpositionState.CellLabelGrid(0, 0, 0) = Nothing Then ImpositionState.CellLabelGrid(0, 0, 0) = "-5.0:2:true:false:false:::::::::::::::"

                            Dim itablicaPar = ImpositionState.CellLabelGrid(0, 0, 0).Split(":"c)
                            ' Field 2 false means the copies repeat along PlateRowCount. Height
                            ' grows by field 1 once per gap between copies, for example 2 * (3 -
                            ' 1) = 4 for three copies. Width grows by |field 0| unless the check
                            ' below leaves rysujRozne true.
                            If Not CBool(itablicaPar(2)) Then
                                ' With field 3 true, the last column of FoldMarkFlagGrid is
                                ' scanned down the rows. A nonzero flag on an odd row clears
                                ' rysujRozne when field 0 is at least 0, and on an even row when
                                ' field 0 is negative.
                                If CBool(itablicaPar(3)) Then
                                    Dim rysujRozne = True

                                    If CDbl(itablicaPar(0)) >= 0 Then
                                        For z = 1 To ImpositionState.PlateRowCount
                                            If ImpositionState.FoldMarkFlagGrid(ImpositionState.PlateColumnsCount, z, 1, 0) <> 0 And z Mod 2 = 1 Then
                                                rysujRozne = False
                                            End If
                                        Next
                                    End If
                                    If CDbl(itablicaPar(0)) < 0 Then
                                        For z = 1 To ImpositionState.PlateRowCount
                                            If ImpositionState.FoldMarkFlagGrid(ImpositionState.PlateColumnsCount, z, 1, 0) <> 0 And z Mod 2 = 0 Then
                                                rysujRozne = False
                                            End If
                                        Next
                                    End If

                                    If rysujRozne Then
                                        ImpositionState.PrintAreaWidth = ImpositionState.PrintAreaWidth
                                        ImpositionState.PrintAreaHeight = ImpositionState.PrintAreaHeight + CSng(itablicaPar(1)) * (ImpositionState.PlateRowCount - 1)
                                    Else
                                        ImpositionState.PrintAreaWidth = ImpositionState.PrintAreaWidth + Math.Abs(CSng(itablicaPar(0)))
                                        ImpositionState.PrintAreaHeight = ImpositionState.PrintAreaHeight + CSng(itablicaPar(1)) * (ImpositionState.PlateRowCount - 1)
                                    End If
                                Else
                                    ImpositionState.PrintAreaWidth = ImpositionState.PrintAreaWidth + Math.Abs(CSng(itablicaPar(0)))
                                    ImpositionState.PrintAreaHeight = ImpositionState.PrintAreaHeight + CSng(itablicaPar(1)) * (ImpositionState.PlateRowCount - 1)
                                End If
                            End If
                            ' Field 2 true repeats copies along PlateColumnsCount. Width grows by
                            ' signed field 0 times (columns − 1), and height grows by |field 1|
                            ' unless the last-row scan leaves rysujRozne true. With the default
                            ' label (−5.0, 2, true, false) and 3 columns, width changes by −5 × 2
                            ' = −10 and height by 2.
                            If CBool(itablicaPar(2)) Then
                                If CBool(itablicaPar(3)) Then
                                    Dim rysujRozne = True

                                    If CDbl(itablicaPar(0)) >= 0 Then
                                        For z = 1 To ImpositionState.PlateColumnsCount
                                            If ImpositionState.FoldMarkFlagGrid(z, ImpositionState.PlateRowCount, 1, 0) <> 0 And z Mod 2 = 1 Then
                                                rysujRozne = False
                                            End If
                                        Next
                                    End If
                                    If CDbl(itablicaPar(0)) < 0 Then
                                        For z = 1 To ImpositionState.PlateColumnsCount
                                            If ImpositionState.FoldMarkFlagGrid(z, ImpositionState.PlateRowCount, 1, 0) <> 0 And z Mod 2 = 0 Then
                                                rysujRozne = False
                                            End If
                                        Next
                                    End If

                                    If rysujRozne Then
                                        ImpositionState.PrintAreaWidth = ImpositionState.PrintAreaWidth + CSng(itablicaPar(0)) * (ImpositionState.PlateColumnsCount - 1)
                                        ImpositionState.PrintAreaHeight = ImpositionState.PrintAreaHeight
                                    Else
                                        ImpositionState.PrintAreaWidth = ImpositionState.PrintAreaWidth + CSng(itablicaPar(0)) * (ImpositionState.PlateColumnsCount - 1)
                                        ImpositionState.PrintAreaHeight = ImpositionState.PrintAreaHeight + Math.Abs(CSng(itablicaPar(1)))
                                    End If
                                Else
                                    ImpositionState.PrintAreaWidth = ImpositionState.PrintAreaWidth + CSng(itablicaPar(0)) * (ImpositionState.PlateColumnsCount - 1)
                                    ImpositionState.PrintAreaHeight = ImpositionState.PrintAreaHeight + Math.Abs(CSng(itablicaPar(1)))
                                End If
                            End If
                        End If

                        ' OffsetX/Y hold the bare layout size without marks. The other paths reach
                        ' the same quantity by subtracting the mark terms back out of the print
                        ' area.
                        OffsetX = SumH1
                        OffsetY = SumL1

                    End If
                    ' Here PrintAreaWidth/Height are not computed in this method. OffsetX/Y are
                    ' backed out of the values held after SummarizeAllGroups and UpdateRanges,
                    ' using the same mark terms added on the other paths.
                    If ImpositionState.IsGripperSingleMode Then
                        SheetData.SummarizeAllGroups()
                        UpdateRanges()
                        OffsetX = ImpositionState.PrintAreaWidth - 2 * ImpositionState.CropOffsetLeft - XPosition
                        OffsetY = ImpositionState.PrintAreaHeight - (ImpositionState.ExtraOffsetTop + ImpositionState.ComputedBaseOffset) - StripHeightLimit
                    End If
                End If

                ' włączenie uwzględnienia pola wolnego w pole zadruku dla obrotu arkusza

                If ActiveSourceTab = "Płasko" Then
                    ' A quarter-turn swaps which pitch goes with which count. For example,
                    ' CurrentMode 3, G = 106, CropOffsetLeft 5 and XPosition 0 give width 3 × 106
                    ' + 10 = 328. Any StackIndex other than 0, 90, 180 or 270 leaves the print
                    ' area as it was.
                    If ImpositionState.StackIndex = 0 Or ImpositionState.StackIndex = 180 Then
                        ImpositionState.PrintAreaWidth = LayoutCalculator.CurrentMode * ImpositionState.GuideOffsetG + 2 * ImpositionState.CropOffsetLeft + XPosition
                        ImpositionState.PrintAreaHeight = LayoutCalculator.ColumnCount * ImpositionState.GuideOffsetH + (ImpositionState.ExtraOffsetTop + ImpositionState.ComputedBaseOffset) + StripHeightLimit
                    End If

                    If ImpositionState.StackIndex = 90 Or ImpositionState.StackIndex = 270 Then
                        ImpositionState.PrintAreaWidth = LayoutCalculator.CurrentMode * ImpositionState.GuideOffsetH + 2 * ImpositionState.CropOffsetLeft + XPosition
                        ImpositionState.PrintAreaHeight = LayoutCalculator.ColumnCount * ImpositionState.GuideOffsetG + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                    End If

                    ' Removing the mark and strip terms again leaves OffsetX/Y as the bare imposed
                    ' layout size.
                    OffsetX = ImpositionState.PrintAreaWidth - 2 * ImpositionState.CropOffsetLeft - XPosition
                    OffsetY = ImpositionState.PrintAreaHeight - (ImpositionState.ExtraOffsetTop + ImpositionState.ComputedBaseOffset) - StripHeightLimit
                End If

                ' Runs only after the "Płasko" print area and offsets have been set.
                If ActiveSourceTab = "Płasko" Then
                    LayoutCalculator.ApplyGapOffset()
                End If


                ' The color bar length and height are settled here; they feed the side overhang
                ' ScaleX and the top and bottom clearances below.
                If Form_Glowna.ButtonX_ZnacznikiPaski.Checked Then

                    ' For a defined bar, ObliczDlugoscPaska_definiowanego runs, and the height
                    ' comes from the cube-height spinner.
                    If Not Znaczniki_Paski.sb_PaskiZewnetrzne.Value Then
                        Znaczniki_Paski.ObliczDlugoscPaska_definiowanego()

                        ColorBarHeightMm = Znaczniki_Paski.nud_Paski_WysokoscKostki.Value

                    ElseIf Znaczniki_Paski.SB_PasekNaGorze.Value Or Znaczniki_Paski.SB_PasekNaDole.Value Or Znaczniki_Paski.SB_PaseknaWycince.Value Then

                        ' An untrimmed bar takes its length and height from the template arrays at
                        ' SelectedIndex + 1, scaled by ScaleFactor and rounded to 0.1, so with no
                        ' selection (−1) element 0 is read.
                        If Not Znaczniki_Paski.SB_PrzytnijPasek.Value Then

                            ImpositionState.ColorBarLengthMm = CSng(Math.Round(CSng(CDbl(ImpositionState.TemplateNamesB(Znaczniki_Paski.ListBox1.SelectedIndex + 1)) * ScaleFactor), 1))
                            ColorBarHeightMm = CSng(Math.Round(CSng(CDbl(ImpositionState.TemplateNamesC(Znaczniki_Paski.ListBox1.SelectedIndex + 1)) * ScaleFactor), 1))

                        Else

                            ' A negative cut value is subtracted twice, so −3 makes the bar 6
                            ' longer than PrintAreaWidth. A value of zero or more makes it exactly
                            ' PrintAreaWidth.
                            If Znaczniki_Paski.nud_OdcieciePaska.Value < 0 Then
                                'else odcięcie minusowe

                                ImpositionState.ColorBarLengthMm = ImpositionState.PrintAreaWidth - Znaczniki_Paski.nud_OdcieciePaska.Value - Znaczniki_Paski.nud_OdcieciePaska.Value

                                ColorBarHeightMm = CSng(Math.Round(CSng(CDbl(ImpositionState.TemplateNamesC(Znaczniki_Paski.ListBox1.SelectedIndex + 1)) * ScaleFactor), 1))
                            End If

                            If Znaczniki_Paski.nud_OdcieciePaska.Value >= 0 Then
                                'else odcięcie plusowe

                                ImpositionState.ColorBarLengthMm = ImpositionState.PrintAreaWidth

                                ColorBarHeightMm = CSng(Math.Round(CSng(CDbl(ImpositionState.TemplateNamesC(Znaczniki_Paski.ListBox1.SelectedIndex + 1)) * ScaleFactor), 1))
                            End If
                        End If
                    Else
                        ' The bar is switched on but no position switch is set, so it contributes
                        ' nothing.
                        ImpositionState.ColorBarLengthMm = 0

                        ColorBarHeightMm = 0
                    End If

                Else

                    ImpositionState.ColorBarLengthMm = 0

                    ColorBarHeightMm = 0
                End If


                ' ScaleX is the bar overhang on each side. For example, a 340 bar over a 328 area
                ' gives 6; a bar no longer than the area gives 0.
                If ImpositionState.ColorBarLengthMm > ImpositionState.PrintAreaWidth Then
                    ImpositionState.ScaleX = (ImpositionState.ColorBarLengthMm - ImpositionState.PrintAreaWidth) / 2
                Else
                    ImpositionState.ScaleX = 0
                End If

                ' ScaleY is the overhang plus the positive right margin from settings, if one is
                ' set.
                If My.Settings.MarginesPrawy > 0 Then
                    ImpositionState.ScaleY = My.Settings.MarginesPrawy + ImpositionState.ScaleX
                Else
                    ImpositionState.ScaleY = ImpositionState.ScaleX
                End If

                ' The top and bottom totals add bar height and nud_OdsuniecieBrodzikow to the
                ' first-pass edge offsets only when a bar sits on that edge.
                If Znaczniki_Paski.SB_PasekNaGorze.Value Then
                    ImpositionState.ExtraOffsetLeft = (Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.ExtraOffsetTop + ColorBarHeightMm
                Else
                    ImpositionState.ExtraOffsetLeft = ImpositionState.ExtraOffsetTop
                End If

                If Znaczniki_Paski.SB_PasekNaDole.Value Then
                    ImpositionState.ExtraOffsetRight = (Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + ImpositionState.ComputedBaseOffset + ColorBarHeightMm
                Else
                    ImpositionState.ExtraOffsetRight = ImpositionState.ComputedBaseOffset
                End If

                ' The clearances keep only the bar part beyond the mark offset. For example, a
                ' spacing of 2 with a bar height of 6 gives GripperClearance 8. A negative
                ' difference clamps to 0.
                If ImpositionState.ExtraOffsetLeft - ImpositionState.ExtraOffsetTop > 0 Then
                    ImpositionState.GripperClearance = ImpositionState.ExtraOffsetLeft - ImpositionState.ExtraOffsetTop
                Else
                    ImpositionState.GripperClearance = 0
                End If

                If ImpositionState.ExtraOffsetRight - ImpositionState.ComputedBaseOffset > 0 Then
                    ImpositionState.MinimumMarginX = ImpositionState.ExtraOffsetRight - ImpositionState.ComputedBaseOffset
                Else
                    ImpositionState.MinimumMarginX = 0
                End If

                ' With sb_PASKI off every bar term is zeroed, but ScaleY still keeps the positive
                ' right margin from settings.
                If Not Znaczniki_Paski.sb_PASKI.Value Then
                    ImpositionState.ExtraOffsetLeft = 0
                    ImpositionState.ExtraOffsetRight = 0
                    ImpositionState.GripperClearance = 0
                    ImpositionState.MinimumMarginX = 0
                    ImpositionState.ScaleX = 0
                    ImpositionState.ScaleY = If(My.Settings.MarginesPrawy > 0, My.Settings.MarginesPrawy, 0)
                End If

                ' Second pass of the edge offsets, now including bar clearances and overhang.
                ' PrintAreaWidth/Height are not rebuilt, so the paper adjustments below add those
                ' terms explicitly.
                ImpositionState.CropOffsetLeft = ImpositionState.SheetOffsetX + ImpositionState.SideMarginMarkLength + ImpositionState.ScaleX + ImpositionState.DefaultScale
                ImpositionState.ExtraOffsetTop = ImpositionState.SheetOffsetY + ImpositionState.PlateIndexB + ImpositionState.GripperClearance
                ImpositionState.ComputedBaseOffset = ImpositionState.SheetOffsetY + ImpositionState.PlateIndexC + ImpositionState.MinimumMarginX
                ' Final height is PrintAreaHeight plus both bar clearances, and final width is
                ' PrintAreaWidth plus ScaleX on each side.
                ImpositionState.PaperHeightAdjust = ImpositionState.PrintAreaHeight + ImpositionState.GripperClearance + ImpositionState.MinimumMarginX
                ' For example, a width of 328 with ScaleX 6 gives 340.
                ImpositionState.PaperWidthAdjust = ImpositionState.PrintAreaWidth + ImpositionState.ScaleX + ImpositionState.ScaleX
                ' ExtraOffsetBottom copies the final height and caps both Form_Opcje spinners, so
                ' they cannot exceed the printable height.
                ImpositionState.ExtraOffsetBottom = ImpositionState.PaperHeightAdjust

                Form_Opcje.ValueSpinnerSecondary.Maximum = ImpositionState.ExtraOffsetBottom
                Form_Opcje.ValueSpinnerPrimary.Maximum = ImpositionState.ExtraOffsetBottom

                ' Only GripperClearance decides the label form, but the added part shows both
                ' clearances together. For example, height 308 with clearance 8 reads "308 + 8 =
                ' ". With no top clearance the plain rounded height is shown.
                If ImpositionState.GripperClearance = 0 Then
                    ImpositionState.ColorProfileName = CStr(Math.Round(ImpositionState.PaperHeightAdjust, 1))
                Else
                    ImpositionState.ColorProfileName = Math.Round(ImpositionState.PaperHeightAdjust, 1) & " + " & Math.Round(ImpositionState.GripperClearance + ImpositionState.MinimumMarginX, 1) & " = "
                End If

                ' The width label follows the same pattern, showing ScaleX twice as the added part
                ' when there is any overhang.
                If ImpositionState.ScaleX = 0 Then
                    ImpositionState.PrinterProfileName = CStr(Math.Round(ImpositionState.PaperWidthAdjust, 1))
                Else
                    ImpositionState.PrinterProfileName = Math.Round(ImpositionState.PaperWidthAdjust, 1) & " + " & Math.Round(ImpositionState.ScaleX + ImpositionState.ScaleX, 1) & " = "
                End If


                ' Both tabs build the same title: width x height, prefixed with the loaded file
                ' name without its extension when ExportFileSuffix is non-empty.
                If ActiveSourceTab = "Płasko" Then
                    If ImpositionState.ExportFileSuffix = "" Then
                        Form_Glowna.RibbonControl1.TitleText = My.Resources.ResourceStrings.txtRozmiar_pola_zadruku & " " & ImpositionState.PrinterProfileName & " x " & ImpositionState.ColorProfileName
                    End If
                    If ImpositionState.ExportFileSuffix <> "" Then
                        Form_Glowna.RibbonControl1.TitleText = My.Resources.ResourceStrings.txt_Dodaj_Wczytane_z_pliku & " " & System.IO.Path.GetFileNameWithoutExtension(ImpositionState.ExportFileSuffix) & " - - " & My.Resources.ResourceStrings.txtRozmiar_pola_zadruku & " " & ImpositionState.PrinterProfileName & " x " & ImpositionState.ColorProfileName
                    End If
                End If

                If ActiveSourceTab = "Rozkładówka" Then
                    If ImpositionState.ExportFileSuffix = "" Then
                        Form_Glowna.RibbonControl1.TitleText = My.Resources.ResourceStrings.txtRozmiar_pola_zadruku & " " & ImpositionState.PrinterProfileName & " x " & ImpositionState.ColorProfileName
                    End If
                    If ImpositionState.ExportFileSuffix <> "" Then
                        Form_Glowna.RibbonControl1.TitleText = My.Resources.ResourceStrings.txt_Dodaj_Wczytane_z_pliku & " " & System.IO.Path.GetFileNameWithoutExtension(ImpositionState.ExportFileSuffix) & " - - " & My.Resources.ResourceStrings.txtRozmiar_pola_zadruku & " " & ImpositionState.PrinterProfileName & " x " & ImpositionState.ColorProfileName
                    End If
                End If

                ' Runs after every ImpositionState value above is final, so it sees the
                ' second-pass offsets and paper sizes.
                Form_Glowna.Oblicz_pole_zadruku_offset()

                Form_Glowna.Refresh()
            End If
        End Sub 'Obliczanie powierzchni wolnej na strone



#End Region


    End Module
End Namespace
