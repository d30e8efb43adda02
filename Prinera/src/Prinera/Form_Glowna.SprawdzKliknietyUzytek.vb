' Maps a click on the imposition preview to a cell of the sheet layout and stores the result in
' the form's wybrana_kolumna and wybrany_wiersz fields. SprawdzKliknietyUzytekKreator hit-tests
' the raw point against eight sets of precomputed cell rectangles in SheetData for the current
' page. It also leaves ImpositionState.FoldCountHorizontal naming the set that matched.
' SprawdzKliknietyUzytekNormal scales the point by SettingsExporter.ScaleFactor, flips its
' vertical axis, and passes it to separate column and row lookups. The column lookup rebuilds each
' column's left edge from ImpositionState, SettingsExporter offsets and widths, the saved margins
' and the checked layout buttons, so these must be current before a click is tested.
Imports DevComponents.DotNetBar
Imports PrineraLicenseService
Imports Infralution.Licensing
Imports System.Drawing.Drawing2D
Imports App.Geometry
Imports SettingsExport
Imports KeyHandling

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits Office2007RibbonForm

    ''' <summary>
    ''' Hit-tests the point against eight cell grids in turn, using the shared
    ''' ImpositionState.FoldCountHorizontal field as its loop counter, so that field changes while
    ''' the loop runs. A hit on an enabled cell returns at once. A hit on a disabled cell records
    ''' its column and row and keeps searching, so a later hit overwrites it.
    ''' </summary>
    Public Sub SprawdzKliknietyUzytekKreator(ByVal xpoint As Integer, ByVal ypoint As Integer)
        ' Holds the grid number of the last hit. It stays 0 when nothing is hit; the final
        ' assignment then sets FoldCountHorizontal to 0, while the selected column and row keep
        ' their earlier values.
        Dim sheet As Integer
        ' Each pass tests one grid. Counter 1 uses the xiA/yiA rectangles with EnabledH, 2 uses
        ' the B rectangles with EnabledG, and so on, down to 8 with the H rectangles and EnabledC.
        ' The loop sizes always come from the Enabled array.
        For ImpositionState.FoldCountHorizontal = 1 To 8
            If ImpositionState.FoldCountHorizontal = 1 Then
                For k = 0 To SheetData.EnabledH.GetLength(0) - 1
                    For m = 0 To SheetData.EnabledH.GetLength(1) - 1
                        ' The bounds are exclusive. With xiA 100 and xprawyiA 150, x values 101 to
                        ' 149 pass, while 100 and 150 miss. The third index is always the current
                        ' page, aktualnaStrona.
                        If xpoint > SheetData.xiA(k, m, SheetData.aktualnaStrona) And xpoint < SheetData.xprawyiA(k, m, SheetData.aktualnaStrona) Then
                            ' Cells whose left edge is negative are skipped, even when the point
                            ' falls inside them.
                            If SheetData.xiA(k, m, SheetData.aktualnaStrona) >= 0 AndAlso (ypoint > SheetData.yiA(k, m, SheetData.aktualnaStrona) And ypoint < SheetData.yprawyiA(k, m, SheetData.aktualnaStrona)) Then
                                ' A negative top edge likewise skips the cell after the x and y
                                ' tests have passed.
                                If SheetData.yiA(k, m, SheetData.aktualnaStrona) >= 0 Then
                                    wybrana_kolumna = k
                                    wybrany_wiersz = m
                                    sheet = ImpositionState.FoldCountHorizontal
                                    ' Only an enabled cell stops the search. Returning here skips
                                    ' the final assignment, so FoldCountHorizontal keeps this
                                    ' grid's number.
                                    If SheetData.EnabledH(k, m, SheetData.aktualnaStrona) = True Then Exit Sub
                                End If
                            End If
                        End If
                    Next
                Next
            End If
            If ImpositionState.FoldCountHorizontal = 2 Then
                For k = 0 To SheetData.EnabledG.GetLength(0) - 1
                    For m = 0 To SheetData.EnabledG.GetLength(1) - 1
                        If xpoint > SheetData.xiB(k, m, SheetData.aktualnaStrona) And xpoint < SheetData.xprawyiB(k, m, SheetData.aktualnaStrona) Then
                            If SheetData.xiB(k, m, SheetData.aktualnaStrona) >= 0 AndAlso (ypoint > SheetData.yiB(k, m, SheetData.aktualnaStrona) And ypoint < SheetData.yprawyiB(k, m, SheetData.aktualnaStrona)) Then
                                If SheetData.yiB(k, m, SheetData.aktualnaStrona) >= 0 Then
                                    wybrana_kolumna = k
                                    wybrany_wiersz = m
                                    sheet = ImpositionState.FoldCountHorizontal
                                    If SheetData.EnabledG(k, m, SheetData.aktualnaStrona) = True Then Exit Sub

                                End If
                            End If
                        End If
                    Next
                Next
            End If
            If ImpositionState.FoldCountHorizontal = 3 Then
                For k = 0 To SheetData.EnabledF.GetLength(0) - 1
                    For m = 0 To SheetData.EnabledF.GetLength(1) - 1
                        If xpoint > SheetData.xiC(k, m, SheetData.aktualnaStrona) And xpoint < SheetData.xprawyiC(k, m, SheetData.aktualnaStrona) Then
                            If SheetData.xiC(k, m, SheetData.aktualnaStrona) >= 0 AndAlso (ypoint > SheetData.yiC(k, m, SheetData.aktualnaStrona) And ypoint < SheetData.yprawyiC(k, m, SheetData.aktualnaStrona)) Then
                                If SheetData.yiC(k, m, SheetData.aktualnaStrona) >= 0 Then
                                    wybrana_kolumna = k
                                    wybrany_wiersz = m
                                    sheet = ImpositionState.FoldCountHorizontal
                                    If SheetData.EnabledF(k, m, SheetData.aktualnaStrona) = True Then Exit Sub

                                End If
                            End If
                        End If
                    Next
                Next
            End If
            If ImpositionState.FoldCountHorizontal = 4 Then
                For k = 0 To SheetData.EnabledE.GetLength(0) - 1
                    For m = 0 To SheetData.EnabledE.GetLength(1) - 1
                        If xpoint > SheetData.xiD(k, m, SheetData.aktualnaStrona) And xpoint < SheetData.xprawyiD(k, m, SheetData.aktualnaStrona) Then
                            If SheetData.xiD(k, m, SheetData.aktualnaStrona) >= 0 AndAlso (ypoint > SheetData.yiD(k, m, SheetData.aktualnaStrona) And ypoint < SheetData.yprawyiD(k, m, SheetData.aktualnaStrona)) Then
                                If SheetData.yiD(k, m, SheetData.aktualnaStrona) >= 0 Then
                                    wybrana_kolumna = k
                                    wybrany_wiersz = m
                                    sheet = ImpositionState.FoldCountHorizontal
                                    If SheetData.EnabledE(k, m, SheetData.aktualnaStrona) = True Then Exit Sub

                                End If
                            End If
                        End If
                    Next
                Next
            End If
            If ImpositionState.FoldCountHorizontal = 5 Then
                For k = 0 To SheetData.EnabledD.GetLength(0) - 1
                    For m = 0 To SheetData.EnabledD.GetLength(1) - 1
                        If xpoint > SheetData.xiE(k, m, SheetData.aktualnaStrona) And xpoint < SheetData.xprawyiE(k, m, SheetData.aktualnaStrona) Then
                            If SheetData.xiE(k, m, SheetData.aktualnaStrona) >= 0 AndAlso (ypoint > SheetData.yiE(k, m, SheetData.aktualnaStrona) And ypoint < SheetData.yprawyiE(k, m, SheetData.aktualnaStrona)) Then
                                If SheetData.yiE(k, m, SheetData.aktualnaStrona) >= 0 Then
                                    wybrana_kolumna = k
                                    wybrany_wiersz = m
                                    sheet = ImpositionState.FoldCountHorizontal
                                    If SheetData.EnabledD(k, m, SheetData.aktualnaStrona) = True Then Exit Sub

                                End If
                            End If
                        End If
                    Next
                Next
            End If
            If ImpositionState.FoldCountHorizontal = 6 Then
                For k = 0 To SheetData.EnabledB.GetLength(0) - 1
                    For m = 0 To SheetData.EnabledB.GetLength(1) - 1
                        If xpoint > SheetData.xiF(k, m, SheetData.aktualnaStrona) And xpoint < SheetData.xprawyiF(k, m, SheetData.aktualnaStrona) Then
                            If SheetData.xiF(k, m, SheetData.aktualnaStrona) >= 0 AndAlso (ypoint > SheetData.yiF(k, m, SheetData.aktualnaStrona) And ypoint < SheetData.yprawyiF(k, m, SheetData.aktualnaStrona)) Then
                                If SheetData.yiF(k, m, SheetData.aktualnaStrona) >= 0 Then
                                    wybrana_kolumna = k
                                    wybrany_wiersz = m
                                    sheet = ImpositionState.FoldCountHorizontal
                                    If SheetData.EnabledB(k, m, SheetData.aktualnaStrona) = True Then Exit Sub

                                End If
                            End If
                        End If
                    Next
                Next
            End If
            If ImpositionState.FoldCountHorizontal = 7 Then
                For k = 0 To SheetData.EnabledA.GetLength(0) - 1
                    For m = 0 To SheetData.EnabledA.GetLength(1) - 1
                        If xpoint > SheetData.xiG(k, m, SheetData.aktualnaStrona) And xpoint < SheetData.xprawyiG(k, m, SheetData.aktualnaStrona) Then
                            If SheetData.xiG(k, m, SheetData.aktualnaStrona) >= 0 AndAlso (ypoint > SheetData.yiG(k, m, SheetData.aktualnaStrona) And ypoint < SheetData.yprawyiG(k, m, SheetData.aktualnaStrona)) Then
                                If SheetData.yiG(k, m, SheetData.aktualnaStrona) >= 0 Then
                                    wybrana_kolumna = k
                                    wybrany_wiersz = m
                                    sheet = ImpositionState.FoldCountHorizontal
                                    If SheetData.EnabledA(k, m, SheetData.aktualnaStrona) = True Then Exit Sub

                                End If
                            End If
                        End If
                    Next
                Next
            End If
            ' This is the last grid. Unless an enabled hit returned earlier, the loop ends with
            ' the counter stepped past 8.
            If ImpositionState.FoldCountHorizontal = 8 Then
                For k = 0 To SheetData.EnabledC.GetLength(0) - 1
                    For m = 0 To SheetData.EnabledC.GetLength(1) - 1
                        If xpoint > SheetData.xiH(k, m, SheetData.aktualnaStrona) And xpoint < SheetData.xprawyiH(k, m, SheetData.aktualnaStrona) Then
                            If SheetData.xiH(k, m, SheetData.aktualnaStrona) >= 0 AndAlso (ypoint > SheetData.yiH(k, m, SheetData.aktualnaStrona) And ypoint < SheetData.yprawyiH(k, m, SheetData.aktualnaStrona)) Then
                                If SheetData.yiH(k, m, SheetData.aktualnaStrona) >= 0 Then
                                    wybrana_kolumna = k
                                    wybrany_wiersz = m
                                    sheet = ImpositionState.FoldCountHorizontal
                                    If SheetData.EnabledC(k, m, SheetData.aktualnaStrona) = True Then Exit Sub

                                End If
                            End If
                        End If
                    Next
                Next
            End If

        Next
        ' Replaces the counter value left by the finished loop. It becomes the grid of the last
        ' disabled hit, or 0 when no cell contained the point.
        ImpositionState.FoldCountHorizontal = sheet
    End Sub

    ''' <summary>
    ''' Converts the click into the coordinates the column and row lookups expect, then stores their
    ''' results. A column result of 0 means no column was hit.
    ''' </summary>
    Public Sub SprawdzKliknietyUzytekNormal(ByVal xpoint As Integer, ByVal ypoint As Integer)

        Dim x As Single
        Dim y As Single
        x = xpoint * SettingsExporter.ScaleFactor
        ' The vertical axis is flipped. With ScaleFactor 0.5 and PaddingLeft 300, a click at (200,
        ' 100) becomes x 100 and y 250.
        y = SettingsExporter.PaddingLeft - ypoint * SettingsExporter.ScaleFactor

        ' CInt rounds to the nearest integer and sends halves to the even neighbour, so a scaled
        ' 12.5 becomes 12 and 13.5 becomes 14.
        wybrana_kolumna = SprawdzKliknietyUzytekNormalKolumna(CInt(x), CInt(y))
        wybrany_wiersz = SprawdzKliknietyUzytekNormalWiersz(CInt(x), CInt(y))

    End Sub

    ''' <summary>
    ''' Returns the 1-based column whose horizontal span contains xKLIK, or 0 when none does or when
    ''' PlateColumnsCount is below 1. yKLIK is not used. It also leaves ImpositionState.PositionXMm
    ''' at the left edge of the last column tested.
    ''' </summary>
    Public Function SprawdzKliknietyUzytekNormalKolumna(ByVal xKLIK As Integer, ByVal yKLIK As Integer) As Integer
        Dim i As Integer = 0
        Dim offset As Single = 0

        ' Columns are tested from 1 upward and the first span containing xKLIK wins, so where
        ' spans overlap the lower column number is chosen.
        For i = 1 To ImpositionState.PlateColumnsCount
            ' With a positive XPosition, columns past half of ProcessedPageCount are shifted right
            ' by XPosition. The division is not integer: with 5 pages the cut is 2.5, so columns 1
            ' and 2 get 0 and columns 3 onward get XPosition.
            If SettingsExporter.XPosition > 0 Then
                If i <= ImpositionState.ProcessedPageCount / 2 Then offset = 0
                If i > ImpositionState.ProcessedPageCount / 2 Then offset = SettingsExporter.XPosition
            Else
                ' A zero or negative XPosition turns the shift off for every column.
                offset = 0
            End If

            ' In offset mode the left edge always uses the left margin, whatever the side or the
            ' checked layout button.
            If RB_TrybOffsetowy.Value = True Then
                ' For example, CropOffsetLeft 5, ColumnOffsets 100, offset 0 and MarginesLewy 10
                ' give a left edge of 115. With ColumnWidths 50, clicks from 116 to 164 select
                ' this column.
                ImpositionState.PositionXMm = ImpositionState.CropOffsetLeft + SettingsExporter.ColumnOffsets(i, wybrana_strona) + offset + My.Settings.MarginesLewy

                ' Exclusive bounds: left edge < xKLIK < left edge + ColumnWidths.
                If xKLIK > ImpositionState.PositionXMm And xKLIK < ImpositionState.PositionXMm + SettingsExporter.ColumnWidths(i, wybrana_strona) Then
                    SprawdzKliknietyUzytekNormalKolumna = i
                    Exit For
                Else
                    ' A miss resets the result to 0, so only a hit followed by Exit For leaves a
                    ' nonzero value.
                    SprawdzKliknietyUzytekNormalKolumna = 0
                End If

            Else
                ' Outside offset mode, the left edge depends on the side in wybrana_strona and, on
                ' side 0, on which layout button is checked.
                If wybrana_strona = 0 Then
                    ' On side 0 only the DwustronnyPelnyB layout measures from the right margin.
                    ' If several buttons are checked, the last one checked here wins. If none is
                    ' checked, PositionXMm keeps the value from the previous column or call.
                    If ButtonX_DwustronnyPelnyB.Checked = True Then ImpositionState.PositionXMm = ImpositionState.CropOffsetLeft + SettingsExporter.ColumnOffsets(i, wybrana_strona) + offset + My.Settings.MarginesPrawy
                    If ButtonX_DwustronnyPelnyC.Checked = True Then ImpositionState.PositionXMm = ImpositionState.CropOffsetLeft + SettingsExporter.ColumnOffsets(i, wybrana_strona) + offset + My.Settings.MarginesLewy
                    If ButtonX_Jednostronny.Checked = True Then ImpositionState.PositionXMm = ImpositionState.CropOffsetLeft + SettingsExporter.ColumnOffsets(i, wybrana_strona) + offset + My.Settings.MarginesLewy
                    If ButtonX_DwustronnyNiepelnyB.Checked = True Then ImpositionState.PositionXMm = ImpositionState.CropOffsetLeft + SettingsExporter.ColumnOffsets(i, wybrana_strona) + offset + My.Settings.MarginesLewy
                    If ButtonX_DwustronnyNiepelnyC.Checked = True Then ImpositionState.PositionXMm = ImpositionState.CropOffsetLeft + SettingsExporter.ColumnOffsets(i, wybrana_strona) + offset + My.Settings.MarginesLewy
                Else
                    ' Every side other than 0 measures from the left margin, whatever buttons are
                    ' checked.
                    ImpositionState.PositionXMm = ImpositionState.CropOffsetLeft + SettingsExporter.ColumnOffsets(i, wybrana_strona) + offset + My.Settings.MarginesLewy

                End If

                ' Uses the same exclusive span test as offset mode, against the edge chosen above.
                ' That edge may be stale when no layout button is checked.
                If xKLIK > ImpositionState.PositionXMm And xKLIK < ImpositionState.PositionXMm + SettingsExporter.ColumnWidths(i, wybrana_strona) Then
                    SprawdzKliknietyUzytekNormalKolumna = i
                    Exit For
                Else
                    SprawdzKliknietyUzytekNormalKolumna = 0
                End If
            End If

        Next

    End Function

End Class

End Namespace
