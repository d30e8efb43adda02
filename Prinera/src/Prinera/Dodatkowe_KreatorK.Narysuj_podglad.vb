' Draws one month of a wall-calendar layout as a single DynamicPDF page. It builds a
' seventeen-entry colour table and sizes the sheet and its margins from the form's numeric fields.
' It then fills the background and column bands, draws the grid, and places the titles, column
' headings, day cells and a side column of numbers. With tryb False the page goes to a work file
' under SettingsExporter.BasePath and is loaded into the on-form viewer; with tryb True, bleed,
' merge decorations and a trim box are added and the page is saved to _defaultFileName. Style
' arrays such as _fontSizes, _lineSpacings, CellVerticalOffsets and the alignment arrays are
' indexed by a fixed slot number per kind of text. The colour table is filled before any drawing,
' and elements are layered in the order they are added.
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
    Partial Public Class Dodatkowe_KreatorK
        Inherits DevComponents.DotNetBar.Office2007Form

        ''' <summary>
        ''' tryb selects preview (False) or file output (True). miesiac picks the month row of
        ''' _calendarCells and the matching entries of MonthLabels, MonthNotes and
        ''' Tabela_dni_miesiecy; it must be at least 1, because the out-of-month check also reads
        ''' the entry for the month before it.
        ''' </summary>
        Sub Narysuj_podglad(ByVal tryb As Boolean, ByVal miesiac As Integer)
            ' Nothing happens until _isPreviewReady is set, so a call made before that returns
            ' without touching the viewer or any file.
            If _isPreviewReady = True Then

                ' The wait cursor is put back both at the normal end and in the early exit taken
                ' when the output file is locked.
                Me.Cursor = Cursors.WaitCursor
                'tryb = True renderowanie pliku do gl. int podawany jest wtedy numer miesiaca dla ktorego renderowanie jest wlaczone, dzieki temu nie renderuje wszystkich miesiecy

                If tryb = False Then
                    ' _zoomFactor is the bleed added to every edge of the sheet; the preview never
                    ' shows bleed, so it is zero here.
                    _zoomFactor = 0
                End If
                If tryb = True Then
                    If sb_DodajSpad.Value = True Then
                        ' Bleed is nud_Spad in the form's units converted by
                        ' SettingsExporter.UnitScale; 3 units give 3 * UnitScale on each side, 6 *
                        ' UnitScale added to each dimension in total.
                        _zoomFactor = Convert.ToSingle(nud_Spad.Value) * SettingsExporter.UnitScale
                    End If
                    If sb_DodajSpad.Value = False Then
                        _zoomFactor = 0
                    End If
                End If

                'tworzennie tablicy PDF
                _pageNumber = Viewer.ScrollPosition.X
                ' Together with the X coordinate saved just above, these keep the viewer's scroll
                ' position and zoom so they can be put back after the document is reloaded at the
                ' end.
                _totalPages = Viewer.ScrollPosition.Y
                _fontScale = Viewer.Zoom
                ' Fills _colors(1..17), the palette every later element reads by index. The loop
                ' variable is the shared field ImpositionState.OutputPageCount, which every column
                ' loop in this method reuses and which each For loop leaves one past its last
                ' bound (8 after the day-cell loop).
                For ImpositionState.OutputPageCount = 1 To 17
                    _colors(ImpositionState.OutputPageCount) = Nothing
                    If ab_Kolorowe_Tlo(ImpositionState.OutputPageCount) = False Then
                        ' Process colour: the four stored components are percentages, divided by
                        ' 100 to give the 0 to 1 values CmykColor takes, so 50 becomes 0.5.
                        _colors(ImpositionState.OutputPageCount) = New ceTe.DynamicPDF.CmykColor((FirstColorComponent(ImpositionState.OutputPageCount) / 100), (GreenValues(ImpositionState.OutputPageCount) / 100), (BlueValues(ImpositionState.OutputPageCount) / 100), (AlphaValues(ImpositionState.OutputPageCount) / 100))
                    End If
                    If ab_Kolorowe_Tlo(ImpositionState.OutputPageCount) = True Then
                        ' Spot colour: the CMYK values become the alternate colour of an ink named
                        ' by ColorNames, and ShadeLevels gives the tint, also as a percentage, so
                        ' 40 means a 40 percent tint.
                        _cmykColors(ImpositionState.OutputPageCount) = New ceTe.DynamicPDF.CmykColor((FirstColorComponent(ImpositionState.OutputPageCount) / 100), (GreenValues(ImpositionState.OutputPageCount) / 100), (BlueValues(ImpositionState.OutputPageCount) / 100), (AlphaValues(ImpositionState.OutputPageCount) / 100))
                        _spotInks(ImpositionState.OutputPageCount) = New ceTe.DynamicPDF.SpotColorInk(ColorNames(ImpositionState.OutputPageCount), _cmykColors(ImpositionState.OutputPageCount))
                        _colors(ImpositionState.OutputPageCount) = New ceTe.DynamicPDF.SpotColor(ShadeLevels(ImpositionState.OutputPageCount) / 100, _spotInks(ImpositionState.OutputPageCount))
                        ' A colour whose name matches string-table entry 41502 uses
                        ' ImpositionState.CutMarkInk instead of the ink just built, keeping the
                        ' same tint.
                        If ColorNames(ImpositionState.OutputPageCount) = StringTable.StringTable.LookupString(41502) Then _colors(ImpositionState.OutputPageCount) = New ceTe.DynamicPDF.SpotColor(ShadeLevels(ImpositionState.OutputPageCount) / 100, ImpositionState.CutMarkInk)
                        'Konwersja Kolorów naes.
                        If ColorNames(ImpositionState.OutputPageCount) <> StringTable.StringTable.LookupString(41502) Then
                            ' For every other spot name, the four components are recorded in
                            ' SettingsExporter.FontCache as one text joined by string-table entry
                            ' 40490. Removing the name before adding it means an entry left from
                            ' an earlier call is replaced by the current values instead of
                            ' clashing with Add.
                            SettingsExporter.FontCache.Remove(ColorNames(ImpositionState.OutputPageCount))
                            SettingsExporter.FontCache.Add(ColorNames(ImpositionState.OutputPageCount), FirstColorComponent(ImpositionState.OutputPageCount) & StringTable.StringTable.LookupString(40490) & GreenValues(ImpositionState.OutputPageCount) & StringTable.StringTable.LookupString(40490) & BlueValues(ImpositionState.OutputPageCount) & StringTable.StringTable.LookupString(40490) & AlphaValues(ImpositionState.OutputPageCount))
                        End If
                    End If
                Next

                ' The viewer is hidden and its document closed before the work file is deleted and
                ' rewritten, since the same path is loaded into it again at the end.
                Viewer.Visible = False
                PdfDocument1.Close()

                ' pdfFile is replaced on every call and set to Nothing once drawn or saved, so it
                ' only lives for one rendering.
                pdfFile = New ceTe.DynamicPDF.Document

                'Usuwamy plik roboczy z podgladem
                If tryb = False Then
                    ' Only the preview removes the old work file; file output never touches it.
                    If System.IO.File.Exists(SettingsExporter.BasePath & StringTable.StringTable.LookupString(56778)) = True Then
                        System.IO.File.Delete(SettingsExporter.BasePath & StringTable.StringTable.LookupString(56778))
                    End If
                End If

                ' Width and height are the sheet size after UnitScale plus the bleed twice per
                ' dimension; the last argument sets the page margin to zero.
                Dim pge As New ceTe.DynamicPDF.Page(Convert.ToSingle(nud_SzerArkusz.Value) * SettingsExporter.UnitScale + _zoomFactor + _zoomFactor, Convert.ToSingle(nud_WysArkusz.Value) * SettingsExporter.UnitScale + _zoomFactor + _zoomFactor, 0)


                ' _cellPadding and _cellSpacing hold the full sheet width and height with bleed on
                ' both sides, and are reused below for the page, the background, the inner areas
                ' and the trim box. For a 300 by 400 sheet with 3 units of bleed they are 306 *
                ' UnitScale and 406 * UnitScale.
                _cellPadding = Convert.ToSingle(nud_SzerArkusz.Value) * SettingsExporter.UnitScale + _zoomFactor + _zoomFactor
                _cellSpacing = Convert.ToSingle(nud_WysArkusz.Value) * SettingsExporter.UnitScale + _zoomFactor + _zoomFactor
                ' The page built just above has the same size and is replaced here; only this one
                ' receives elements.
                pge = New ceTe.DynamicPDF.Page(_cellPadding, _cellSpacing, 0)

                ' Merge decorations are added only when writing the file. Anything
                ' DecorateWithPrimaryArea adds to pge comes before every calendar element, while
                ' DecorateWithSecondaryArea runs after all of them.
                If SettingsExporter.IsMergeEnabled = True And tryb = True Then
                    SettingsExporter.DecorateWithPrimaryArea(pge)
                End If


                ' Colour 1 covers the whole sheet, bleed included, and is added first so
                ' everything else is layered over it.
                pge.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(0, 0, _cellPadding, _cellSpacing, 0, _colors(1)))

                ' Margins are entered from the trim edge, so each gets the bleed added to become a
                ' distance from the sheet edge; a left margin of 20 with bleed 3 gives 23 *
                ' UnitScale.
                Dim lewy As Single = Convert.ToSingle(nud_Left.Value) * SettingsExporter.UnitScale + _zoomFactor
                Dim prawy As Single = Convert.ToSingle(nud_Right.Value) * SettingsExporter.UnitScale + _zoomFactor
                Dim gora As Single = Convert.ToSingle(nud_Top.Value) * SettingsExporter.UnitScale + _zoomFactor
                Dim dol As Single = Convert.ToSingle(nud_Bottom.Value) * SettingsExporter.UnitScale + _zoomFactor
                ' lewyguide and gorguide mark the top-left corner of the day grid: past the side
                ' column (nud_Boczek) on the left and below the heading strip (nud_Glowka) at the
                ' top.
                Dim lewyguide As Single = lewy + Convert.ToSingle(nud_Boczek.Value) * SettingsExporter.UnitScale
                Dim gorguide As Single = gora + Convert.ToSingle(nud_Glowka.Value) * SettingsExporter.UnitScale


                ' Day column width is the sheet width less both margins and the side column, split
                ' into seven. Because _cellPadding holds two bleeds and lewy and prawy one each,
                ' the bleed cancels out. With a width of 306, margins of 23 and 23 and a side
                ' column of 40 (all times UnitScale), each column is 220/7, about 31.4.
                Dim szerkomory As Single = (_cellPadding - prawy - lewy - Convert.ToSingle(nud_Boczek.Value) * SettingsExporter.UnitScale) / 7
                ' Row height works the same way: the sheet height less both margins and the
                ' heading strip, split into five rows.
                Dim wyskomory As Single = (_cellSpacing - gora - dol - Convert.ToSingle(nud_Glowka.Value) * SettingsExporter.UnitScale) / 5

                ' Both branches draw the same bands and differ only in order. Here the heading
                ' strip (colour 4) goes on right after the grid area (colour 2), so the side
                ' column (colour 3) and the last two columns (colours 5 and 6) cover it; in the
                ' other branch the strip is added last and lies over them.
                If sb_GlowkaPodKolumnami.Value = True Then
                    pge.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(lewy, gora, _cellPadding - lewy - prawy, _cellSpacing - gora - dol, 0, _colors(2)))
                    pge.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(lewy, gora, _cellPadding - lewy - prawy, Convert.ToSingle(nud_Glowka.Value) * SettingsExporter.UnitScale, 0, _colors(4)))
                    pge.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(lewy, gora, Convert.ToSingle(nud_Boczek.Value) * SettingsExporter.UnitScale, _cellSpacing - gora - dol, 0, _colors(3)))

                    ' Columns six and seven start five and six column widths to the right of
                    ' lewyguide and run the whole grid height, heading strip included.
                    pge.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle((lewyguide + (szerkomory * 5)), gora, szerkomory, (_cellSpacing - gora - dol), 0, _colors(5)))
                    pge.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle((lewyguide + (szerkomory * 6)), gora, szerkomory, (_cellSpacing - gora - dol), 0, _colors(6)))
                Else
                    pge.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(lewy, gora, _cellPadding - lewy - prawy, _cellSpacing - gora - dol, 0, _colors(2)))
                    pge.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(lewy, gora, Convert.ToSingle(nud_Boczek.Value) * SettingsExporter.UnitScale, _cellSpacing - gora - dol, 0, _colors(3)))

                    pge.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle((lewyguide + (szerkomory * 5)), gora, szerkomory, (_cellSpacing - gora - dol), 0, _colors(5)))
                    pge.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle((lewyguide + (szerkomory * 6)), gora, szerkomory, (_cellSpacing - gora - dol), 0, _colors(6)))

                    pge.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(lewy, gora, _cellPadding - lewy - prawy, Convert.ToSingle(nud_Glowka.Value) * SettingsExporter.UnitScale, 0, _colors(4)))
                End If
                'Rysowanie kreseczek
                If sb_RysujTabele.Value = True Then
                    ' All grid lines use colour 17 and the width from nud_GruboscKreski, whose
                    ' value is used as entered without UnitScale. This outline frames the area
                    ' inside the margins.
                    pge.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(lewy, gora, _cellPadding - lewy - prawy, _cellSpacing - gora - dol, _colors(17), Convert.ToSingle(nud_GruboscKreski.Value)))
                    ' Rysuje linie glowki
                    pge.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(lewy, (gora + Convert.ToSingle(nud_Glowka.Value) * SettingsExporter.UnitScale), _cellPadding - prawy, gora + (Convert.ToSingle(nud_Glowka.Value) * SettingsExporter.UnitScale), Convert.ToSingle(nud_GruboscKreski.Value), _colors(17)))
                    ' The line under the heading strip runs across the whole area inside the
                    ' margins, and this vertical line separates the side column from the day
                    ' columns from top to bottom.
                    pge.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(lewy + Convert.ToSingle(nud_Boczek.Value) * SettingsExporter.UnitScale, gora, lewy + Convert.ToSingle(nud_Boczek.Value) * SettingsExporter.UnitScale, _cellSpacing - dol, Convert.ToSingle(nud_GruboscKreski.Value), _colors(17)))
                    ' Rysuje linie Kolumn

                    For ImpositionState.OutputPageCount = 1 To 6
                        ' Six inner separators sit at lewyguide plus one to six column widths; the
                        ' outer edges come from the outline rectangle.
                        pge.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((lewyguide + (szerkomory * ImpositionState.OutputPageCount)), gora, (lewyguide + (szerkomory * ImpositionState.OutputPageCount)), _cellSpacing - dol, Convert.ToSingle(nud_GruboscKreski.Value), _colors(17)))
                    Next
                    ' Rysuje linie Wierszy
                    For ImpositionState.OutputPageCount = 1 To 4
                        ' Four row separators measured from gorguide divide the five day rows;
                        ' each spans the full width, side column included.
                        pge.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(lewy, (gorguide + (wyskomory * ImpositionState.OutputPageCount)), _cellPadding - prawy, (gorguide + (wyskomory * ImpositionState.OutputPageCount)), Convert.ToSingle(nud_GruboscKreski.Value), _colors(17)))

                    Next
                End If
                'Piszemy nazwy miesiecy
                Dim L1 As New ceTe.DynamicPDF.PageElements.Label(CStr(_borderWidth), (lewy + (_lineSpacings(1) * SettingsExporter.UnitScale)), (_zoomFactor + (CellVerticalOffsets(1) * SettingsExporter.UnitScale)), _cellPadding - prawy - lewy, (gora - _zoomFactor), _openTypeFonts(1), _fontSizes(1), HorizontalAlignments(1), _colors(8))
                ' The first title shows _borderWidth as text in slot 1. Like the two optional
                ' titles after it, it sits in the top margin band: its box starts at the bleed
                ' edge plus the slot's vertical offset, is as tall as the top margin without bleed
                ' (gora - _zoomFactor), and is as wide as the area between the side margins.
                L1.VAlign = VerticalAlignments(1)
                pge.Elements.Add(L1)
                ' The month name (slot 2) and the note (slot 3) share colour 7 and are skipped
                ' when their text for miesiac is empty.
                If MonthLabels(miesiac) <> "" Then
                    Dim L2 As New ceTe.DynamicPDF.PageElements.Label(MonthLabels(miesiac), (lewy + (_lineSpacings(2) * SettingsExporter.UnitScale)), (_zoomFactor + (CellVerticalOffsets(2) * SettingsExporter.UnitScale)), _cellPadding - prawy - lewy, (gora - _zoomFactor), _openTypeFonts(2), _fontSizes(2), HorizontalAlignments(2), _colors(7))
                    L2.VAlign = VerticalAlignments(2)
                    pge.Elements.Add(L2)
                End If
                If MonthNotes(miesiac) <> "" Then
                    Dim L3 As New ceTe.DynamicPDF.PageElements.Label(MonthNotes(miesiac), (lewy + (_lineSpacings(3) * SettingsExporter.UnitScale)), (_zoomFactor + (CellVerticalOffsets(3) * SettingsExporter.UnitScale)), _cellPadding - prawy - lewy, (gora - _zoomFactor), _openTypeFonts(3), _fontSizes(3), HorizontalAlignments(3), _colors(7))
                    L3.VAlign = VerticalAlignments(3)
                    pge.Elements.Add(L3)
                End If


                'Napisy dni tygongia
                Dim Napis_X(7) As Integer
                ' Napis_X and Napis_Y are Integer arrays, so each column's left edge and each
                ' row's top edge are rounded to whole units when stored, while the grid lines use
                ' the unrounded Single values; a column edge at 74.3 places its text from 74.
                Dim Napis_Y(5) As Integer
                Dim napis(7, 5) As ceTe.DynamicPDF.PageElements.Label
                Dim Napis_Wydruk(7, 5) As ceTe.DynamicPDF.PageElements.Label
                Dim L4(5) As ceTe.DynamicPDF.PageElements.Label



                ' The heading offsets for slots 4 and 5 are also rounded once here, because these
                ' variables are Integer.
                Dim M_Px As Integer = _lineSpacings(4) * SettingsExporter.UnitScale
                Dim M_Py As Integer = CellVerticalOffsets(4) * SettingsExporter.UnitScale
                Dim Mn_Px As Integer = _lineSpacings(5) * SettingsExporter.UnitScale
                Dim Mn_Py As Integer = CellVerticalOffsets(5) * SettingsExporter.UnitScale

                Dim nap_dnitygodnia(7) As ceTe.DynamicPDF.PageElements.Label
                Dim L5(7) As ceTe.DynamicPDF.PageElements.Label

                ' Each column heading box is one column wide and as tall as the heading strip.
                Dim wysknazwkolumny As Single = (Convert.ToSingle(nud_Glowka.Value) * SettingsExporter.UnitScale)

                ' Headings for the seven day columns go in the heading strip: ColumnHeaders use
                ' slot 4 and RowHeaders use slot 5. Each is drawn only when its text is not empty.
                For ImpositionState.OutputPageCount = 1 To 7
                    Napis_X(ImpositionState.OutputPageCount) = lewyguide + (szerkomory * (ImpositionState.OutputPageCount - 1))
                    If ColumnHeaders(ImpositionState.OutputPageCount) <> "" Then
                        ' With the per-column switch off, every heading uses colour 10. With it
                        ' on, columns 1 to 5 use colour 11, column 6 uses colour 12 and column 7
                        ' uses colour 13, the same split the day numbers use. The three checks
                        ' cover 1 to 7, so the label is always assigned before VAlign is set.
                        If sb_DniTygodniaKolorKolumn.Value = False Then
                            nap_dnitygodnia(ImpositionState.OutputPageCount) = New ceTe.DynamicPDF.PageElements.Label(ColumnHeaders(ImpositionState.OutputPageCount), (Napis_X(ImpositionState.OutputPageCount) + M_Px), (gora + M_Py), szerkomory, wysknazwkolumny, _openTypeFonts(4), _fontSizes(4), HorizontalAlignments(4), _colors(10))
                        Else
                            If ImpositionState.OutputPageCount >= 1 And ImpositionState.OutputPageCount <= 5 Then
                                nap_dnitygodnia(ImpositionState.OutputPageCount) = New ceTe.DynamicPDF.PageElements.Label(ColumnHeaders(ImpositionState.OutputPageCount), (Napis_X(ImpositionState.OutputPageCount) + M_Px), (gora + M_Py), szerkomory, wysknazwkolumny, _openTypeFonts(4), _fontSizes(4), HorizontalAlignments(4), _colors(11))
                            End If
                            If ImpositionState.OutputPageCount = 6 Then
                                nap_dnitygodnia(ImpositionState.OutputPageCount) = New ceTe.DynamicPDF.PageElements.Label(ColumnHeaders(ImpositionState.OutputPageCount), (Napis_X(ImpositionState.OutputPageCount) + M_Px), (gora + M_Py), szerkomory, wysknazwkolumny, _openTypeFonts(4), _fontSizes(4), HorizontalAlignments(4), _colors(12))
                            End If
                            If ImpositionState.OutputPageCount = 7 Then
                                nap_dnitygodnia(ImpositionState.OutputPageCount) = New ceTe.DynamicPDF.PageElements.Label(ColumnHeaders(ImpositionState.OutputPageCount), (Napis_X(ImpositionState.OutputPageCount) + M_Px), (gora + M_Py), szerkomory, wysknazwkolumny, _openTypeFonts(4), _fontSizes(4), HorizontalAlignments(4), _colors(13))
                            End If
                        End If
                        nap_dnitygodnia(ImpositionState.OutputPageCount).VAlign = VerticalAlignments(4)
                        pge.Elements.Add(nap_dnitygodnia(ImpositionState.OutputPageCount))
                    End If

                    If RowHeaders(ImpositionState.OutputPageCount) <> "" Then
                        ' The second heading line makes the same colour choice as the first,
                        ' applied to the slot 5 style.
                        If sb_DniTygodniaKolorKolumn.Value = False Then
                            L5(ImpositionState.OutputPageCount) = New ceTe.DynamicPDF.PageElements.Label(RowHeaders(ImpositionState.OutputPageCount), (Napis_X(ImpositionState.OutputPageCount) + Mn_Px), (gora + Mn_Py), szerkomory, wysknazwkolumny, _openTypeFonts(5), _fontSizes(5), HorizontalAlignments(5), _colors(10))
                        Else
                            If ImpositionState.OutputPageCount >= 1 And ImpositionState.OutputPageCount <= 5 Then
                                L5(ImpositionState.OutputPageCount) = New ceTe.DynamicPDF.PageElements.Label(RowHeaders(ImpositionState.OutputPageCount), (Napis_X(ImpositionState.OutputPageCount) + Mn_Px), (gora + Mn_Py), szerkomory, wysknazwkolumny, _openTypeFonts(5), _fontSizes(5), HorizontalAlignments(5), _colors(11))
                            End If
                            If ImpositionState.OutputPageCount = 6 Then
                                L5(ImpositionState.OutputPageCount) = New ceTe.DynamicPDF.PageElements.Label(RowHeaders(ImpositionState.OutputPageCount), (Napis_X(ImpositionState.OutputPageCount) + Mn_Px), (gora + Mn_Py), szerkomory, wysknazwkolumny, _openTypeFonts(5), _fontSizes(5), HorizontalAlignments(5), _colors(12))
                            End If
                            If ImpositionState.OutputPageCount = 7 Then
                                L5(ImpositionState.OutputPageCount) = New ceTe.DynamicPDF.PageElements.Label(RowHeaders(ImpositionState.OutputPageCount), (Napis_X(ImpositionState.OutputPageCount) + Mn_Px), (gora + Mn_Py), szerkomory, wysknazwkolumny, _openTypeFonts(5), _fontSizes(5), HorizontalAlignments(5), _colors(13))
                            End If
                        End If
                        L5(ImpositionState.OutputPageCount).VAlign = VerticalAlignments(5)
                        pge.Elements.Add(L5(ImpositionState.OutputPageCount))
                    End If

                Next

                ' Index 0 of both heading arrays labels the corner above the side column. Its box
                ' is the side column width by the heading strip height at the margin corner,
                ' coloured 10, or 9 when the per-column switch is on.
                If ColumnHeaders(0) <> "" Then
                    If sb_DniTygodniaKolorKolumn.Value = False Then
                        nap_dnitygodnia(0) = New ceTe.DynamicPDF.PageElements.Label(ColumnHeaders(0), (lewy + M_Px), (gora + M_Py), Convert.ToSingle(nud_Boczek.Value) * SettingsExporter.UnitScale, (Convert.ToSingle(nud_Glowka.Value) * SettingsExporter.UnitScale), _openTypeFonts(4), _fontSizes(4), HorizontalAlignments(4), _colors(10))
                    Else
                        nap_dnitygodnia(0) = New ceTe.DynamicPDF.PageElements.Label(ColumnHeaders(0), (lewy + M_Px), (gora + M_Py), Convert.ToSingle(nud_Boczek.Value) * SettingsExporter.UnitScale, (Convert.ToSingle(nud_Glowka.Value) * SettingsExporter.UnitScale), _openTypeFonts(4), _fontSizes(4), HorizontalAlignments(4), _colors(9))
                    End If
                    nap_dnitygodnia(0).VAlign = VerticalAlignments(4)
                    pge.Elements.Add(nap_dnitygodnia(0))
                End If
                If RowHeaders(0) <> "" Then
                    If sb_DniTygodniaKolorKolumn.Value = False Then
                        L5(0) = New ceTe.DynamicPDF.PageElements.Label(RowHeaders(0), (lewy + Mn_Px), (gora + Mn_Py), Convert.ToSingle(nud_Boczek.Value) * SettingsExporter.UnitScale, (Convert.ToSingle(nud_Glowka.Value) * SettingsExporter.UnitScale), _openTypeFonts(5), _fontSizes(5), HorizontalAlignments(5), _colors(10))
                    Else
                        L5(0) = New ceTe.DynamicPDF.PageElements.Label(RowHeaders(0), (lewy + Mn_Px), (gora + Mn_Py), Convert.ToSingle(nud_Boczek.Value) * SettingsExporter.UnitScale, (Convert.ToSingle(nud_Glowka.Value) * SettingsExporter.UnitScale), _openTypeFonts(5), _fontSizes(5), HorizontalAlignments(5), _colors(9))
                    End If
                    L5(0).VAlign = VerticalAlignments(5)
                    pge.Elements.Add(L5(0))
                End If


                'Dodamy rysowanie numerów dni miesiaca

                Dim KDni As ceTe.DynamicPDF.Color = Nothing
                ' KDni is the colour of the day number and KDniImie the colour of the texts
                ' printed beside it in the same cell; both are recomputed for each cell.
                Dim KDniImie As ceTe.DynamicPDF.Color = Nothing

                ' Visits every cell, columns 1 to 7 across and rows 1 to 5 down, with
                ' ImpositionState.ImposedPageCount as the shared row counter. Each cell's text in
                ' _calendarCells(miesiac, column, row) serves as an index into _dayLabels,
                ' NameDayTexts, YearDayLabels and YearDayColors.
                For ImpositionState.OutputPageCount = 1 To 7

                    For ImpositionState.ImposedPageCount = 1 To 5
                        Napis_X(ImpositionState.OutputPageCount) = lewyguide + (szerkomory * (ImpositionState.OutputPageCount - 1))
                        Napis_Y(ImpositionState.ImposedPageCount) = gorguide + (wyskomory * (ImpositionState.ImposedPageCount - 1))

                        ' The base colour depends on the column: 11 for columns 1 to 5, 12 for
                        ' column 6 and 13 for column 7.
                        If ImpositionState.OutputPageCount >= 1 And ImpositionState.OutputPageCount <= 5 Then
                            KDni = _colors(11)
                        End If
                        If ImpositionState.OutputPageCount = 6 Then
                            KDni = _colors(12)
                        End If
                        If ImpositionState.OutputPageCount = 7 Then
                            KDni = _colors(13)
                        End If

                        ' Overrides apply only to single-value cells, those without string-table
                        ' entry 39972. The NameDayTexts marks can switch the number to colour 13
                        ' or 16. The range test runs last, so it wins: a cell belongs to the month
                        ' only when its value lies from Tabela_dni_miesiecy(miesiac - 1) + 1 to
                        ' Tabela_dni_miesiecy(miesiac). With bounds of 31 and 59, values 32 to 59
                        ' keep their colour, while 31 or 60 get colour 14.
                        If InStr(_calendarCells(miesiac, ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount), StringTable.StringTable.LookupString(39972)) = 0 Then
                            If NameDayTexts(_calendarCells(miesiac, ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount)) = StringTable.StringTable.LookupString(49008) Then KDni = _colors(13)
                            If NameDayTexts(_calendarCells(miesiac, ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount)) = StringTable.StringTable.LookupString(49028) Then KDni = _colors(16)
                            If _calendarCells(miesiac, ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount) > Tabela_dni_miesiecy(miesiac) Or _calendarCells(miesiac, ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount) < Tabela_dni_miesiecy(miesiac - 1) + 1 Then KDni = _colors(14)
                        End If
                        'ImieninyKolorDnia
                        If sb_ImieninyKolorDnia.Value = True Then
                            ' With sb_ImieninyKolorDnia on, the side texts take whatever colour
                            ' the number got, out-of-month colour included; otherwise they all use
                            ' colour 15.
                            KDniImie = KDni
                        Else
                            KDniImie = _colors(15)
                        End If
                        'Zapobiegacz rysowania numerow
                        If _isDaysPreviewHeld = False Then
                            '2.4 wersja przepisanie rysowania daty dla poszczegolnych dob pisania 
                            If InStr(_calendarCells(miesiac, ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount), StringTable.StringTable.LookupString(39972)) = 0 Then

                                ' A single-value cell gets up to three labels, each filling the
                                ' whole cell box and shifted by its slot's offsets. The number
                                ' comes from _dayLabels in slot 7, then YearDayLabels in slot 10
                                ' and YearDayColors in slot 13 when non-empty. Both extra texts
                                ' have string-table entry 56820 replaced by entry 46014 before
                                ' drawing.
                                napis(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount) = New ceTe.DynamicPDF.PageElements.Label(_dayLabels(_calendarCells(miesiac, ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount)), (Napis_X(ImpositionState.OutputPageCount) + (_lineSpacings(7) * SettingsExporter.UnitScale)), (Napis_Y(ImpositionState.ImposedPageCount) + (CellVerticalOffsets(7) * SettingsExporter.UnitScale)), szerkomory, wyskomory, _openTypeFonts(7), _fontSizes(7), KDni)
                                napis(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount).Angle = 0
                                napis(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount).Align = HorizontalAlignments(7)
                                napis(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount).VAlign = VerticalAlignments(7)
                                pge.Elements.Add(napis(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount))
                                If YearDayLabels(_calendarCells(miesiac, ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount)) <> "" Then
                                    ' Napis_Wydruk is reused for the next text; the label already
                                    ' added stays on the page when its array entry is overwritten.
                                    Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount) = New ceTe.DynamicPDF.PageElements.Label(YearDayLabels(_calendarCells(miesiac, ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount)).Replace(StringTable.StringTable.LookupString(56820), StringTable.StringTable.LookupString(46014)), (Napis_X(ImpositionState.OutputPageCount) + (_lineSpacings(10) * SettingsExporter.UnitScale)), (Napis_Y(ImpositionState.ImposedPageCount) + (CellVerticalOffsets(10) * SettingsExporter.UnitScale)), szerkomory, wyskomory, _openTypeFonts(10), _fontSizes(10), KDniImie)
                                    Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount).Angle = 0
                                    Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount).Align = HorizontalAlignments(10)
                                    Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount).VAlign = VerticalAlignments(10)
                                    pge.Elements.Add(Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount))
                                End If
                                ' The YearDayColors text is also drawn in KDniImie; only its slot,
                                ' 13, differs from the text above.
                                If YearDayColors(_calendarCells(miesiac, ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount)) <> "" Then
                                    Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount) = New ceTe.DynamicPDF.PageElements.Label(YearDayColors(_calendarCells(miesiac, ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount)).Replace(StringTable.StringTable.LookupString(56820), StringTable.StringTable.LookupString(46014)), (Napis_X(ImpositionState.OutputPageCount) + (_lineSpacings(13) * SettingsExporter.UnitScale)), (Napis_Y(ImpositionState.ImposedPageCount) + (CellVerticalOffsets(13) * SettingsExporter.UnitScale)), szerkomory, wyskomory, _openTypeFonts(13), _fontSizes(13), KDniImie)
                                    Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount).Angle = 0
                                    Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount).Align = HorizontalAlignments(13)
                                    Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount).VAlign = VerticalAlignments(13)
                                    pge.Elements.Add(Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount))
                                End If
                            Else
                                'nowa wersja dla imienin:
                                Dim mm() As String = _calendarCells(miesiac, ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount).Split(":"c)

                                ' A cell holding entry 39972 is split on the colon into two
                                ' values, mm(0) and mm(1). The first is drawn with slots 8, 11 and
                                ' 14 and the second with slots 9, 12 and 15. The cell text must
                                ' contain a colon, or reading mm(1) fails.
                                Dim L6(1) As ceTe.DynamicPDF.PageElements.Label
                                ' Here the colour restarts at 11 whatever the column, and only the
                                ' NameDayTexts marks can change it; the column colours and the
                                ' out-of-month test are not applied to split cells.
                                KDni = _colors(11)
                                If NameDayTexts(mm(0)) = StringTable.StringTable.LookupString(49008) Then KDni = _colors(13)
                                If NameDayTexts(mm(0)) = StringTable.StringTable.LookupString(49028) Then KDni = _colors(16)
                                'ImieninyKolorDnia
                                If sb_ImieninyKolorDnia.Value = True Then
                                    KDniImie = KDni
                                Else
                                    KDniImie = _colors(15)
                                End If
                                L6(0) = New ceTe.DynamicPDF.PageElements.Label(_dayLabels(mm(0)), Napis_X(ImpositionState.OutputPageCount) + (_lineSpacings(8) * SettingsExporter.UnitScale), (Napis_Y(ImpositionState.ImposedPageCount) + (CellVerticalOffsets(8) * SettingsExporter.UnitScale)), szerkomory, wyskomory, _openTypeFonts(8), _fontSizes(8), KDni)
                                L6(0).Angle = 0
                                L6(0).Align = HorizontalAlignments(8)
                                L6(0).VAlign = VerticalAlignments(8)
                                pge.Elements.Add(L6(0))
                                If YearDayLabels(mm(0)) <> "" Then
                                    Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount) = New ceTe.DynamicPDF.PageElements.Label(YearDayLabels(mm(0)).Replace(StringTable.StringTable.LookupString(56820), StringTable.StringTable.LookupString(46014)), (Napis_X(ImpositionState.OutputPageCount) + (_lineSpacings(11) * SettingsExporter.UnitScale)), (Napis_Y(ImpositionState.ImposedPageCount) + (CellVerticalOffsets(11) * SettingsExporter.UnitScale)), szerkomory, wyskomory, _openTypeFonts(11), _fontSizes(11), KDniImie)
                                    Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount).Angle = 0
                                    Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount).Align = HorizontalAlignments(11)
                                    Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount).VAlign = VerticalAlignments(11)
                                    pge.Elements.Add(Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount))
                                End If
                                If YearDayColors(mm(0)) <> "" Then
                                    Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount) = New ceTe.DynamicPDF.PageElements.Label(YearDayColors(mm(0)).Replace(StringTable.StringTable.LookupString(56820), StringTable.StringTable.LookupString(46014)), (Napis_X(ImpositionState.OutputPageCount) + (_lineSpacings(14) * SettingsExporter.UnitScale)), (Napis_Y(ImpositionState.ImposedPageCount) + (CellVerticalOffsets(14) * SettingsExporter.UnitScale)), szerkomory, wyskomory, _openTypeFonts(14), _fontSizes(14), KDniImie)
                                    Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount).Angle = 0
                                    Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount).Align = HorizontalAlignments(14)
                                    Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount).VAlign = VerticalAlignments(14)
                                    pge.Elements.Add(Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount))
                                End If

                                ' The second value's colour is worked out afresh, so a mark on the
                                ' first value does not carry over to it.
                                KDni = _colors(11)
                                If NameDayTexts(mm(1)) = StringTable.StringTable.LookupString(49008) Then KDni = _colors(13)
                                If NameDayTexts(mm(1)) = StringTable.StringTable.LookupString(49028) Then KDni = _colors(16)
                                'ImieninyKolorDnia
                                If sb_ImieninyKolorDnia.Value = True Then
                                    KDniImie = KDni
                                Else
                                    KDniImie = _colors(15)
                                End If

                                L6(1) = New ceTe.DynamicPDF.PageElements.Label(_dayLabels(mm(1)), Napis_X(ImpositionState.OutputPageCount) + (_lineSpacings(9) * SettingsExporter.UnitScale), (Napis_Y(ImpositionState.ImposedPageCount) + (CellVerticalOffsets(9) * SettingsExporter.UnitScale)), szerkomory, wyskomory, _openTypeFonts(9), _fontSizes(9), KDni)
                                L6(1).Angle = 0
                                L6(1).Align = HorizontalAlignments(9)
                                L6(1).VAlign = VerticalAlignments(9)
                                pge.Elements.Add(L6(1))
                                If YearDayLabels(mm(1)) <> "" Then
                                    Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount) = New ceTe.DynamicPDF.PageElements.Label(YearDayLabels(mm(1)).Replace(StringTable.StringTable.LookupString(56820), StringTable.StringTable.LookupString(46014)), (Napis_X(ImpositionState.OutputPageCount) + (_lineSpacings(12) * SettingsExporter.UnitScale)), (Napis_Y(ImpositionState.ImposedPageCount) + (CellVerticalOffsets(12) * SettingsExporter.UnitScale)), szerkomory, wyskomory, _openTypeFonts(12), _fontSizes(12), KDniImie)
                                    Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount).Angle = 0
                                    Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount).Align = HorizontalAlignments(12)
                                    Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount).VAlign = VerticalAlignments(12)
                                    pge.Elements.Add(Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount))
                                End If
                                If YearDayColors(mm(1)) <> "" Then
                                    Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount) = New ceTe.DynamicPDF.PageElements.Label(YearDayColors(mm(1)).Replace(StringTable.StringTable.LookupString(56820), StringTable.StringTable.LookupString(46014)), (Napis_X(ImpositionState.OutputPageCount) + (_lineSpacings(15) * SettingsExporter.UnitScale)), (Napis_Y(ImpositionState.ImposedPageCount) + (CellVerticalOffsets(15) * SettingsExporter.UnitScale)), szerkomory, wyskomory, _openTypeFonts(15), _fontSizes(15), KDniImie)
                                    Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount).Angle = 0
                                    Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount).Align = HorizontalAlignments(15)
                                    Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount).VAlign = VerticalAlignments(15)
                                    pge.Elements.Add(Napis_Wydruk(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount))
                                End If

                            End If
                        End If
                        'Szukanie grup oznaczonych całymi datami
                        If _isDaysPreviewHeld = True Then
                            ' In this mode the raw cell text is drawn at a fixed size of 24,
                            ' centred, in colour 11, with no per-slot offsets. The _isDaysPreviewHeld
                            ' checks are exclusive because nothing changes the flag inside the
                            ' loop.
                            napis(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount) = New ceTe.DynamicPDF.PageElements.Label(_calendarCells(miesiac, ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount), Napis_X(ImpositionState.OutputPageCount), Napis_Y(ImpositionState.ImposedPageCount), szerkomory, wyskomory, _openTypeFonts(7), 24, _colors(11))
                            napis(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount).Angle = 0
                            napis(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount).Align = ceTe.DynamicPDF.TextAlign.Center
                            napis(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount).VAlign = ceTe.DynamicPDF.VAlign.Center
                            pge.Elements.Add(napis(ImpositionState.OutputPageCount, ImpositionState.ImposedPageCount))
                        End If


                    Next

                Next


                ' The side column shows one number per row, taken from column 0 of _calendarCells.
                For ImpositionState.ImposedPageCount = 1 To 5
                    Napis_Y(ImpositionState.ImposedPageCount) = gorguide + (wyskomory * (ImpositionState.ImposedPageCount - 1))
                    Dim nrtygo As Integer = 0
                    ' With _currentIndex up to 4, the stored number is shown as is. Otherwise it
                    ' is shown one lower, except in the first row of month 1, where it comes from
                    ' the fixed table below keyed on _borderWidth and stays 0 for any value not
                    ' listed. For example, a stored 10 in row 2 shows 10 when _currentIndex is 3
                    ' and 9 when it is 5.
                    If _currentIndex <= 4 Then
                        nrtygo = _calendarCells(miesiac, 0, ImpositionState.ImposedPageCount)
                    ElseIf miesiac = 1 And ImpositionState.ImposedPageCount = 1 Then
                        If _borderWidth = 2016 Then nrtygo = 53
                        If _borderWidth = 2017 Then nrtygo = 52
                        If _borderWidth = 2021 Then nrtygo = 53
                        If _borderWidth = 2022 Then nrtygo = 52
                        If _borderWidth = 2023 Then nrtygo = 52
                        If _borderWidth = 2027 Then nrtygo = 53
                        If _borderWidth = 2028 Then nrtygo = 52
                    Else
                        nrtygo = _calendarCells(miesiac, 0, ImpositionState.ImposedPageCount) - 1
                    End If
                    ' The number is passed as the label text and converted to a string. Its box is
                    ' the side column width by one row height, in slot 6 and colour 9.
                    L4(ImpositionState.ImposedPageCount) = New ceTe.DynamicPDF.PageElements.Label(nrtygo, lewy + (_lineSpacings(6) * SettingsExporter.UnitScale), Napis_Y(ImpositionState.ImposedPageCount) + (CellVerticalOffsets(6) * SettingsExporter.UnitScale), (Convert.ToSingle(nud_Boczek.Value) * SettingsExporter.UnitScale), wyskomory, _openTypeFonts(6), _fontSizes(6), HorizontalAlignments(6), _colors(9))
                    L4(ImpositionState.ImposedPageCount).Angle = 0
                    L4(ImpositionState.ImposedPageCount).VAlign = VerticalAlignments(6)
                    pge.Elements.Add(L4(ImpositionState.ImposedPageCount))
                Next

                ' This runs after every calendar element, so anything it adds comes last in the
                ' page's element list; like the primary area, it is used only when writing the
                ' file.
                If SettingsExporter.IsMergeEnabled = True And tryb = True Then
                    SettingsExporter.DecorateWithSecondaryArea(pge)
                End If
                ' The page is added with every element already placed, and before its dimensions
                ' are replaced below.
                pdfFile.Pages.Add(pge)
                ' Poprawka miejsca na zapis
                If tryb = True Then
                    ' For file output the page gets extended dimensions with zero margins and a
                    ' trim box inset by the bleed on every side. With a height of 406 and bleed of
                    ' 3 (times UnitScale), the box runs from 3 to 403 vertically, and the same
                    ' rule applies horizontally.
                    Dim dim8 As ceTe.DynamicPDF.ExtendedPageDimensions = New ceTe.DynamicPDF.ExtendedPageDimensions(pge.Dimensions.Edge, pge.Dimensions.Body)
                    dim8.TopMargin = 0
                    dim8.BottomMargin = 0
                    dim8.LeftMargin = 0
                    dim8.RightMargin = 0
                    '  Change the extended page dimension's trim box.
                    dim8.TrimBox.Width = (_cellPadding)
                    dim8.TrimBox.Height = (_cellSpacing)
                    dim8.TrimBox.Top = _zoomFactor
                    dim8.TrimBox.Bottom = dim8.TrimBox.Top + _cellSpacing - _zoomFactor - _zoomFactor
                    dim8.TrimBox.Left = _zoomFactor
                    dim8.TrimBox.Right = dim8.TrimBox.Left + _cellPadding - _zoomFactor - _zoomFactor
                    pge.Dimensions = dim8
                End If

                'Linearyzacja pliku wyjsicowego
                If Form_Opcje.SB_Linearyzacja.Value = True Then
                    ' linearyzacja pliku na samym początku
                    pdfFile.PdfFormat = ceTe.DynamicPDF.PdfFormat.Linearized
                End If
                ' The preview writes the work file to the same path deleted above, and it is
                ' loaded back into the viewer below.
                If tryb = False Then
                    pdfFile.Draw(SettingsExporter.BasePath & StringTable.StringTable.LookupString(56778))
                End If

                If tryb = True Then
                    ' Retries TryPrepareOutputFile until it returns True; IsOutputFileLocked is
                    ' the only other way out of the loop.
                    Do Until ImpositionState.TryPrepareOutputFile(_defaultFileName) = True
                        If ImpositionState.IsOutputFileLocked = True Then
                            Exit Do

                        End If
                    Loop


                    ' A locked file abandons the save: the cursor is reset and the method returns,
                    ' skipping the steps below, so the viewer stays hidden and its zoom and scroll
                    ' are not restored.
                    If ImpositionState.IsOutputFileLocked = True Then
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    Else
                        _isDirty = False
                        SettingsExporter.SaveDocument(pdfFile, _defaultFileName, False)
                    End If
                End If
                pdfFile = Nothing
                ' Only the preview reloads the viewer; after file output, PdfDocument1 stays
                ' closed from the start of the method.
                If tryb = False Then
                    PdfDocument1.Load(SettingsExporter.BasePath & StringTable.StringTable.LookupString(56778))
                End If
                ' The zoom and scroll saved at the start are put back; Math.Abs turns the saved
                ' coordinates into non-negative values before they are assigned.
                Viewer.Zoom = _fontScale
                Viewer.ScrollPosition = New System.Drawing.Point(Math.Abs(_pageNumber), Math.Abs(_totalPages))
                Viewer.Visible = True
                Me.Cursor = Cursors.Default
            End If
        End Sub

    End Class
End Namespace
