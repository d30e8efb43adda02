' Draws gross (brutto) marks for one sheet as DynamicPDF Line and Path elements appended to
' ImpositionState.SourcePage: two vertical ticks per column at the top and bottom edges, two
' horizontal ticks per row at the left and right edges, and optionally four L-shaped corner marks
' per cell. First it writes the column and row counts into shared ImpositionState fields, chosen
' by the active source tab, and these counts bound every loop that follows. Next it derives edge
' offsets from the page-shift controls on Form_Glowna. Then it walks columns and rows, reading
' SettingsExporter's offset and size arrays for this sheet. Nothing is drawn unless
' ButtonX_ZnacznikiBrutto is checked, although the counts are still written.
Imports App.Geometry
Imports Imposition
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    '###################################################################################################################################
#Region "Rysowanie Znaczników Bruttowych"
    ''' <summary>
    ''' Draws the gross edge ticks and corner marks for sheet Strona_p_n. The arrays are read at
    ''' column Strona_p_n - 1 while k and i start at 1, so Strona_p_n is 1-based. Positions are
    ''' summed in layout units and multiplied by UnitScale only when each element is built. Line
    ''' weight is passed unscaled.
    ''' </summary>
    Public Sub RysujZnacznikiBrutto_Normal(ByVal Strona_p_n As Integer)
        '===============================================================================================================================
#Region "Deklaracja zmiennych."
        Dim n As Integer
        Dim i As Integer
        Dim k As Integer
        Dim x As Single
        Dim y As Single

        ' Extra gap added to column positions. It is declared outside the loops, so a value set
        ' for one column carries into later columns until a branch reassigns it.
        Dim dodatkowy_odstep_k As Single = 0
        ' Extra gap added to row positions. Only the 71346-tab branches ever set it, so on any
        ' other tab it stays 0.
        Dim dodatkowy_odstep_w As Single = 0
#End Region
        '===============================================================================================================================

        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
            ' For the 71346 tab the columns come from PlateColumnsCount and the rows from
            ' PlateRowCount. ProcessedPageCount bounds the column loops (k) and RemainingPageCount
            ' bounds the row loops (i). On a tab matching neither string, both counts keep
            ' whatever values ImpositionState already held.
            ImpositionState.StripWidth = ImpositionState.GuideOffsetG
            ImpositionState.StripHeight = ImpositionState.GuideOffsetH
            ImpositionState.ProcessedPageCount = ImpositionState.PlateColumnsCount
            ImpositionState.RemainingPageCount = ImpositionState.PlateRowCount
        End If

        '<2.0.2 DNA> Taka sama zasada jak dla traktowania G-P w rysowaniu bruttowym NADAL DOTYCZY 2.0.2
        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
            ' The angle in HalfLayoutA(1, 1) decides orientation. At 0 or 180 the G and H guide
            ' offsets map straight to width and height. Any other angle leaves StripWidth and
            ' StripHeight unchanged from before.
            If LayoutCalculator.HalfLayoutA(1, 1) = 0 Or LayoutCalculator.HalfLayoutA(1, 1) = 180 Then
                ImpositionState.StripWidth = ImpositionState.GuideOffsetG
                ImpositionState.StripHeight = ImpositionState.GuideOffsetH
            End If

            ' At 90 or 270 the layout is turned, so the H offset becomes the width and the G
            ' offset the height.
            If LayoutCalculator.HalfLayoutA(1, 1) = 90 Or LayoutCalculator.HalfLayoutA(1, 1) = 270 Then
                ImpositionState.StripWidth = ImpositionState.GuideOffsetH
                ImpositionState.StripHeight = ImpositionState.GuideOffsetG
            End If


            ' On this tab the column count is taken from LayoutCalculator.CurrentMode and the row
            ' count from ColumnCount.
            ImpositionState.ProcessedPageCount = LayoutCalculator.CurrentMode
            ImpositionState.RemainingPageCount = LayoutCalculator.ColumnCount
        End If
        '</2.0.2>

        'Rysuj na podstawie wysunietych za osi sumplatora
        If Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True Then
            n = 0
            ' GD offsets move the vertical top and bottom ticks sideways, and LP offsets move the
            ' horizontal left and right ticks up or down. The plain variable applies to the bottom
            ' or right tick, the _p variable to the top or left tick.
            Dim dodatkowy_odstep_GD As Single = 0
            Dim dodatkowy_odstep_LP As Single = 0

            Dim dodatkowy_odstep_GD_p As Single = 0
            Dim dodatkowy_odstep_LP_p As Single = 0

            ' Edge offsets are computed only on the 71346 tab with page shift on. The
            ' sb_PrzesuniecieWierszy switch picks which pair gets a value, so at most one of the
            ' GD and LP pairs is non-zero.
            If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) AndAlso Form_Glowna.sb_PrzesuniecieOnOff.Value Then
                'Rysuje że powstałym przesunięciem !
                '================================================
                'Brzegowe linie GD
                If Not Form_Glowna.sb_PrzesuniecieWierszy.Value Then
                    ' A positive PageHeight always moves the top ticks. The bottom ticks depend on
                    ' the sign and on row parity. Example: PageHeight 3 with 5 rows gives GD_p 3
                    ' and GD 3, and with 4 rows it gives GD_p 3 and GD 0.
                    If Form_Glowna.PageHeightNumeric.Value > 0 Then dodatkowy_odstep_GD_p = CSng(Form_Glowna.PageHeightNumeric.Value)

                    ' A negative value never moves the top ticks. With an even row count the
                    ' bottom ticks move by its magnitude: PageHeight -3 with 4 rows gives GD 3.
                    If Form_Glowna.PageHeightNumeric.Value < 0 And ImpositionState.RemainingPageCount Mod 2 = 0 Then dodatkowy_odstep_GD = CSng(-Form_Glowna.PageHeightNumeric.Value)
                    If Form_Glowna.PageHeightNumeric.Value > 0 And ImpositionState.RemainingPageCount Mod 2 = 1 Then dodatkowy_odstep_GD = CSng(Form_Glowna.PageHeightNumeric.Value)
                End If

                '================================================
                'Brzegowe linie LP
                If Form_Glowna.sb_PrzesuniecieWierszy.Value Then

                    ' Same rule as for GD, but using PageWidth and the parity of the column count.
                    ' A positive value always moves the left ticks.
                    If Form_Glowna.PageWidthNumeric.Value > 0 Then dodatkowy_odstep_LP_p = CSng(Form_Glowna.PageWidthNumeric.Value)

                    ' Example: PageWidth -2 with 6 columns gives LP 2 and LP_p 0, so only the
                    ' right ticks move.
                    If Form_Glowna.PageWidthNumeric.Value < 0 And ImpositionState.ProcessedPageCount Mod 2 = 0 Then dodatkowy_odstep_LP = CSng(-Form_Glowna.PageWidthNumeric.Value)
                    If Form_Glowna.PageWidthNumeric.Value > 0 And ImpositionState.ProcessedPageCount Mod 2 = 1 Then dodatkowy_odstep_LP = CSng(Form_Glowna.PageWidthNumeric.Value)
                End If
            End If
            '================================================
            'Znaczniki Brzegowe Górne i Dolne
            If Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value > 0 Then
                ' Each column gets two vertical ticks, one at its left edge and one at its right
                ' edge, and each tick is drawn at both the top and the bottom of the sheet.
                For k = 1 To ImpositionState.ProcessedPageCount
                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
                        ' On the 71436 tab with a group size of 12, the column gap comes from
                        ' NUD_Odstep12. Which columns get it depends on LayoutCalculator.Mode and
                        ' on the grid cell at column 77348 of row Strona_p_n. If no inner case
                        ' matches, the previous column's gap is kept.
                        If LayoutCalculator.GroupSize = 12 Then
                            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) Then
                                If CStr(Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(49008) Or CStr(Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(77364) Then
                                    ' In the 76062 mode, cells matching 49008 or 77364 add the gap
                                    ' from the third column on. Example: gap 4 with 6 columns
                                    ' leaves columns 1 and 2 at 0 and moves columns 3 to 6 by 4.
                                    If k > 2 Then dodatkowy_odstep_k = CSng(Form_Opcje.NUD_Odstep12.Value)
                                    If k <= 2 Then dodatkowy_odstep_k = 0.0F
                                End If
                                ' A cell matching 49028 in this mode adds the gap from the second
                                ' column on.
                                If CStr(Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(49028) Then
                                    If k = 1 Then dodatkowy_odstep_k = 0.0F
                                    If k > 1 Then dodatkowy_odstep_k = CSng(Form_Opcje.NUD_Odstep12.Value)
                                End If
                            End If
                            ' The 76088 mode swaps the two cases: 49028 takes the gap from column
                            ' 3 on, while 49008 and 77364 take it from column 2 on.
                            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) Then
                                If CStr(Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(49028) Then
                                    If k > 2 Then dodatkowy_odstep_k = CSng(Form_Opcje.NUD_Odstep12.Value)
                                    If k <= 2 Then dodatkowy_odstep_k = 0.0F
                                End If
                                If CStr(Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(49008) Or CStr(Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(77364) Then
                                    If k = 1 Then dodatkowy_odstep_k = 0.0F
                                    If k > 1 Then dodatkowy_odstep_k = CSng(Form_Opcje.NUD_Odstep12.Value)
                                End If
                            End If
                            ' In any other mode, both cell cases set the gap to 0 for every
                            ' column.
                            If LayoutCalculator.Mode <> StringTable.StringTable.LookupString(76088) And LayoutCalculator.Mode <> StringTable.StringTable.LookupString(76062) Then
                                If CStr(Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(49028) Then
                                    If k > 2 Then dodatkowy_odstep_k = 0.0F
                                    If k <= 2 Then dodatkowy_odstep_k = 0.0F
                                End If
                                If CStr(Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(49008) Or CStr(Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(77364) Then
                                    If k = 1 Then dodatkowy_odstep_k = 0.0F
                                    If k > 1 Then dodatkowy_odstep_k = 0.0F
                                End If

                            End If

                            ' If any of the five duplication options is checked, the gap is forced
                            ' to 0, overriding the mode cases above.
                            If Form_Glowna.BI_4Powielone.Checked Or Form_Glowna.BI_KartkiPowieloneK.Checked Or Form_Glowna.BI_StronyPowielone.Checked Or Form_Glowna.BI_KlejonaANA.Checked Or Form_Glowna.BI_ZeszytowaANA.Checked Then
                                dodatkowy_odstep_k = 0.0F
                            End If

                        ElseIf SettingsExporter.XPosition > 0.0F Then
                            If k <= ImpositionState.ProcessedPageCount / 2 Then dodatkowy_odstep_k = 0.0F
                            If k > ImpositionState.ProcessedPageCount / 2 Then dodatkowy_odstep_k = SettingsExporter.XPosition
                        Else
                            dodatkowy_odstep_k = 0.0F
                        End If
                    End If

                    ' The 71346 tab always applies the half-split XPosition rule, with no
                    ' group-size cases.
                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
                        If SettingsExporter.XPosition > 0.0F Then
                            If k <= ImpositionState.ProcessedPageCount / 2 Then dodatkowy_odstep_k = 0.0F
                            If k > ImpositionState.ProcessedPageCount / 2 Then dodatkowy_odstep_k = SettingsExporter.XPosition
                        Else
                            dodatkowy_odstep_k = 0.0F
                        End If
                    End If

                    n += 1
                    ' Positions are built in layout units. ColumnOffsets is read at column
                    ' Strona_p_n - 1 and row k, so both arrays must have at least
                    ' ProcessedPageCount rows for this sheet.
                    x = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + SettingsExporter.ColumnOffsets(k, Strona_p_n - 1) + dodatkowy_odstep_k
                    ' The top tick starts GripperClearance below the top margin and extends
                    ' DlugoscGD downward.
                    y = My.Settings.MarginesGorny + ImpositionState.GripperClearance

                    ' This check does not test the tab. With shift on and row-shift selected, each
                    ' column moves right by (k - 1) times PageHeight. Example: PageHeight 2 moves
                    ' column 3 by 4. In this mode the GD offsets were never set, so they stay 0.
                    If Form_Glowna.sb_PrzesuniecieOnOff.Value = True And Form_Glowna.sb_PrzesuniecieWierszy.Value Then
                        x += CSng((k - 1) * Form_Glowna.PageHeightNumeric.Value)
                    End If
                    'Górna
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((x + dodatkowy_odstep_GD_p) * SettingsExporter.UnitScale, y * SettingsExporter.UnitScale, (x + dodatkowy_odstep_GD_p) * SettingsExporter.UnitScale, (y + CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value)) * SettingsExporter.UnitScale, CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), Znaczniki_Brutto.KZB))
                    'Dolna
                    y = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value)
                    ' The bottom tick ends exactly at MarginesGorny + PaperHeightAdjust -
                    ' MinimumMarginX. Example: 10 + 700 - 5 = 705, so with length 8 it spans 697
                    ' to 705. It uses GD, not GD_p, so the top and bottom ticks can move by
                    ' different amounts.
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((x + dodatkowy_odstep_GD) * SettingsExporter.UnitScale, y * SettingsExporter.UnitScale, (x + dodatkowy_odstep_GD) * SettingsExporter.UnitScale, (y + CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value)) * SettingsExporter.UnitScale, CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), Znaczniki_Brutto.KZB))
                    '=================================
                    'Rysunek do strony drugiej - powtórzoną !!! 
                    n += 1
                    ' The second tick of the column sits ColumnWidths further right, at the cell's
                    ' far edge. The gutter and shift are applied exactly as for the first tick, so
                    ' both edges move together.
                    x = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + SettingsExporter.ColumnOffsets(k, Strona_p_n - 1) + SettingsExporter.ColumnWidths(k, Strona_p_n - 1) + dodatkowy_odstep_k
                    ' y is reset here because the bottom-tick calculation above overwrote it.
                    y = My.Settings.MarginesGorny + ImpositionState.GripperClearance

                    If Form_Glowna.sb_PrzesuniecieOnOff.Value = True And Form_Glowna.sb_PrzesuniecieWierszy.Value Then
                        x += CSng((k - 1) * Form_Glowna.PageHeightNumeric.Value)
                    End If

                    'Górna
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((x + dodatkowy_odstep_GD_p) * SettingsExporter.UnitScale, y * SettingsExporter.UnitScale, (x + dodatkowy_odstep_GD_p) * SettingsExporter.UnitScale, (y + CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value)) * SettingsExporter.UnitScale, CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), Znaczniki_Brutto.KZB))
                    'Dolna
                    y = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value)
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((x + dodatkowy_odstep_GD) * SettingsExporter.UnitScale, y * SettingsExporter.UnitScale, (x + dodatkowy_odstep_GD) * SettingsExporter.UnitScale, (y + CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value)) * SettingsExporter.UnitScale, CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), Znaczniki_Brutto.KZB))

                Next
            End If
            '================================================
            'Znaczniki Brzegowe Lewy i Prawy
            n = 0

            If Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value > 0 Then
                ' Each row gets two horizontal ticks, at its top and bottom edges, and each tick
                ' is drawn on both the left and the right side of the sheet.
                For i = 1 To ImpositionState.RemainingPageCount
                    If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
                        ' A positive StripHeightLimit moves the second half of the rows down.
                        ' Example: with 4 rows the limit is 2, so rows 3 and 4 get the offset.
                        If SettingsExporter.StripHeightLimit > 0.0F Then
                            If i <= ImpositionState.RemainingPageCount / 2 Then dodatkowy_odstep_w = 0.0F
                            If i > ImpositionState.RemainingPageCount / 2 Then dodatkowy_odstep_w = SettingsExporter.StripHeightLimit
                        Else
                            dodatkowy_odstep_w = 0.0F
                        End If
                    End If


                    n += 1
                    ' RowOffsets is indexed (i, Strona_p_n - 1), so it needs at least
                    ' RemainingPageCount rows. The vertical base is ExtraOffsetTop, not the
                    ' GripperClearance used for the column ticks.
                    y = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + SettingsExporter.RowOffsets(i, Strona_p_n - 1) + dodatkowy_odstep_w
                    ' The left tick starts ScaleX in from the left margin and runs DlugoscLP to
                    ' the right.
                    x = My.Settings.MarginesLewy + ImpositionState.ScaleX
                    'Lewa
                    If Form_Glowna.sb_PrzesuniecieOnOff.Value = True And Form_Glowna.sb_PrzesuniecieWierszy.Value = False Then
                        ' This is the column-shift counterpart: with shift on and row-shift off,
                        ' each row moves down by (i - 1) times PageWidth, and the LP offsets stay
                        ' 0.
                        y += CSng((i - 1) * Form_Glowna.PageWidthNumeric.Value)
                    End If
                    ' The left tick uses LP_p and the right tick uses LP, matching the split set
                    ' up at the top.
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x * SettingsExporter.UnitScale, (y + dodatkowy_odstep_LP_p) * SettingsExporter.UnitScale, (x + CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value)) * SettingsExporter.UnitScale, (y + dodatkowy_odstep_LP_p) * SettingsExporter.UnitScale, CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), Znaczniki_Brutto.KZB))

                    'Prawa
                    x = My.Settings.MarginesLewy + ImpositionState.PaperWidthAdjust - ImpositionState.ScaleX - CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value)
                    ' The right tick is placed as a mirror of the left one, so it ends ScaleX
                    ' inside MarginesLewy + PaperWidthAdjust.
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x * SettingsExporter.UnitScale, (y + dodatkowy_odstep_LP) * SettingsExporter.UnitScale, (x + CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value)) * SettingsExporter.UnitScale, (y + dodatkowy_odstep_LP) * SettingsExporter.UnitScale, CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), Znaczniki_Brutto.KZB))
                    '=================================
                    'Zwiekszam o 1
                    'Rysunek do strony drugiej - powtórzoną !!! 
                    n += 1
                    ' The second tick of the row sits RowHeights lower, at the cell's far edge.
                    y = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + SettingsExporter.RowOffsets(i, Strona_p_n - 1) + SettingsExporter.RowHeights(i, Strona_p_n - 1) + dodatkowy_odstep_w
                    ' x is reset because the right-tick calculation overwrote it. y already holds
                    ' the row's bottom edge, including any shift.
                    x = My.Settings.MarginesLewy + ImpositionState.ScaleX

                    If Form_Glowna.sb_PrzesuniecieOnOff.Value = True And Form_Glowna.sb_PrzesuniecieWierszy.Value = False Then
                        y += CSng((i - 1) * Form_Glowna.PageWidthNumeric.Value)
                    End If

                    'Lewa
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x * SettingsExporter.UnitScale, (y + dodatkowy_odstep_LP_p) * SettingsExporter.UnitScale, (x + CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value)) * SettingsExporter.UnitScale, (y + dodatkowy_odstep_LP_p) * SettingsExporter.UnitScale, CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), Znaczniki_Brutto.KZB))

                    'Prawa
                    x = My.Settings.MarginesLewy + ImpositionState.PaperWidthAdjust - ImpositionState.ScaleX - CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value)
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(x * SettingsExporter.UnitScale, (y + dodatkowy_odstep_LP) * SettingsExporter.UnitScale, (x + CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value)) * SettingsExporter.UnitScale, (y + dodatkowy_odstep_LP) * SettingsExporter.UnitScale, CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), Znaczniki_Brutto.KZB))
                Next
            End If

            ' Both gaps are reset so the corner marks start from 0 and do not inherit the last
            ' column or row value from the edge loops.
            dodatkowy_odstep_k = 0
            dodatkowy_odstep_w = 0

            'Znaczniki Naroznikowe
            '==================================================================================================================================================
            If Znaczniki_Brutto.sb_ZaznaczNaroznikiB.Value And SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) And Not Form_Glowna.sb_PrzesuniecieOnOff.Value Then
                ' Corner marks are drawn only on the 71346 tab, only with the corner switch on,
                ' and only with page shift off. Because shift is off, GD_p and the other shift
                ' offsets are all 0 here, and no per-column or per-row shift is added.
                For k = 1 To ImpositionState.ProcessedPageCount
                    For i = 1 To ImpositionState.RemainingPageCount

                        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
                            ' This is the same half-split rule as for the edge ticks, recomputed
                            ' for each cell because both loops are nested here.
                            If SettingsExporter.XPosition > 0.0F Then
                                If k <= ImpositionState.ProcessedPageCount / 2 Then dodatkowy_odstep_k = 0.0F
                                If k > ImpositionState.ProcessedPageCount / 2 Then dodatkowy_odstep_k = SettingsExporter.XPosition
                            Else
                                dodatkowy_odstep_k = 0.0F
                            End If
                        End If

                        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
                            If SettingsExporter.StripHeightLimit > 0.0F Then
                                If i <= ImpositionState.RemainingPageCount / 2 Then dodatkowy_odstep_w = 0.0F
                                If i > ImpositionState.RemainingPageCount / 2 Then dodatkowy_odstep_w = SettingsExporter.StripHeightLimit
                            Else
                                dodatkowy_odstep_w = 0.0F
                            End If
                        End If

                        ' This is the cell's top-left corner, using the same column base as the
                        ' edge ticks and the same row base as the left and right ticks, so the
                        ' corners line up with the tick positions.
                        x = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + SettingsExporter.ColumnOffsets(k, Strona_p_n - 1) + dodatkowy_odstep_k
                        y = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + SettingsExporter.RowOffsets(i, Strona_p_n - 1) + dodatkowy_odstep_w

                        ' Each corner is an open two-segment path with arms 2 layout units long,
                        ' scaled like the rest. Here it runs from 2 units right of the corner, to
                        ' the corner, then 2 units down, forming an L that points into the cell.
                        Dim Ram As New ceTe.DynamicPDF.PageElements.Path((x + 2) * SettingsExporter.UnitScale, y * SettingsExporter.UnitScale, Znaczniki_Brutto.KZB, CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), ceTe.DynamicPDF.LineStyle.Solid, False)
                        Ram.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(x * SettingsExporter.UnitScale, y * SettingsExporter.UnitScale))
                        Ram.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(x * SettingsExporter.UnitScale, (y + 2) * SettingsExporter.UnitScale))
                        ImpositionState.SourcePage.Elements.Add(Ram)
                        '=========================================================================
                        x = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + SettingsExporter.ColumnOffsets(k, Strona_p_n - 1) + SettingsExporter.ColumnWidths(k, Strona_p_n - 1) + dodatkowy_odstep_k
                        y = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + SettingsExporter.RowOffsets(i, Strona_p_n - 1) + dodatkowy_odstep_w

                        ' Top-right corner: the path starts 2 units to the left and its second arm
                        ' goes down.
                        Ram = New ceTe.DynamicPDF.PageElements.Path((x - 2) * SettingsExporter.UnitScale, y * SettingsExporter.UnitScale, Znaczniki_Brutto.KZB, CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), ceTe.DynamicPDF.LineStyle.Solid, False)
                        Ram.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(x * SettingsExporter.UnitScale, y * SettingsExporter.UnitScale))
                        Ram.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(x * SettingsExporter.UnitScale, (y + 2) * SettingsExporter.UnitScale))
                        ImpositionState.SourcePage.Elements.Add(Ram)
                        '=========================================================================
                        x = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + SettingsExporter.ColumnOffsets(k, Strona_p_n - 1) + dodatkowy_odstep_k
                        y = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + SettingsExporter.RowOffsets(i, Strona_p_n - 1) + SettingsExporter.RowHeights(i, Strona_p_n - 1) + dodatkowy_odstep_w

                        ' Bottom-left corner: the path starts 2 units above, turns at the corner,
                        ' and runs 2 units right. GD_p is 0 in this block, so the start lies
                        ' directly above the corner.
                        Ram = New ceTe.DynamicPDF.PageElements.Path((x + dodatkowy_odstep_GD_p) * SettingsExporter.UnitScale, (y - 2) * SettingsExporter.UnitScale, Znaczniki_Brutto.KZB, CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), ceTe.DynamicPDF.LineStyle.Solid, False)
                        Ram.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(x * SettingsExporter.UnitScale, y * SettingsExporter.UnitScale))
                        Ram.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath((x + 2) * SettingsExporter.UnitScale, y * SettingsExporter.UnitScale))
                        ImpositionState.SourcePage.Elements.Add(Ram)
                        '=========================================================================
                        x = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + SettingsExporter.ColumnOffsets(k, Strona_p_n - 1) + SettingsExporter.ColumnWidths(k, Strona_p_n - 1) + dodatkowy_odstep_k
                        y = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + SettingsExporter.RowOffsets(i, Strona_p_n - 1) + SettingsExporter.RowHeights(i, Strona_p_n - 1) + dodatkowy_odstep_w

                        ' Bottom-right corner: the path starts 2 units to the left and its second
                        ' arm goes up, which closes the set of four L marks around the cell.
                        Ram = New ceTe.DynamicPDF.PageElements.Path((x - 2) * SettingsExporter.UnitScale, y * SettingsExporter.UnitScale, Znaczniki_Brutto.KZB, CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), ceTe.DynamicPDF.LineStyle.Solid, False)
                        Ram.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(x * SettingsExporter.UnitScale, y * SettingsExporter.UnitScale))
                        Ram.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(x * SettingsExporter.UnitScale, (y - 2) * SettingsExporter.UnitScale))
                        ImpositionState.SourcePage.Elements.Add(Ram)
                        '=========================================================================
                    Next
                Next
            End If
            'Znaczniki Naroznikowe
            '==================================================================================================================================================
        End If
        'Rysuj na podstawie wysunietych za osi sumplatora
        '==================================================================================================================================================
        '==================================================================================================================================================
    End Sub
#End Region
    '===============================================================================================================================

End Class
End Namespace
