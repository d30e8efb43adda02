' Lays out the creator-mode imposition of one sheet side on a large sheet, working through eight
' fixed series of cells in order. For each series it picks a row count and a column count from the
' creator variant, copies that series' brutto sizes and registration offsets into ImpositionState,
' and calls CalculateReductionOffsets. Each cell of the series' grid then reads its flag, file
' number and rotation from that series' SheetData arrays. Filled cells are placed through
' Umiesc_Strone_Na_arkuszu_I_Kreator and get brutto/netto marks on the grid's outer edges.
' _gapShiftX and _gapShiftY carry a per-cell offset into those calls and are zeroed only after all
' eight series finish.
Imports O2S.Components.PDFRender4NET
Imports System.Drawing.Imaging
Imports App.Geometry
Imports KeyHandling
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits Form


    ''' <summary>
    ''' aktualna is the current sheet side, counted from 1. It picks the array plane only for
    ''' double-sided or mirrored jobs, and it is passed unchanged to every placement and mark call.
    ''' The method returns nothing; its work is the calls it makes for each cell, plus the shared
    ''' fields it leaves set.
    ''' </summary>
    Public Sub WykonajImpozycje_Kreator(ByVal aktualna As Integer)
        'szereg_temp - szereg kolumn na dużym arkuszu
        For szereg_temp = 1 To 8
            'wybór konkretnego szeregu - ustawienie liczby kolumn i rzędów
            If szereg_temp = 1 Then
                ' Rows (StackCount) and columns (PlateSequenceNumber) per series for variants
                ' 1/2/3: series 1 is 1x1/0x0/0x0, and series 2 is 1x2/1x1/0x0. Through series 7
                ' the number of cells doubles each step (1x1, 1x2, 2x2, 2x4, 4x4, 4x8, 8x8 in
                ' variant 1). Variant 2 lags variant 1 by one series and variant 3 lags it by two.
                ' A variant outside 1 to 3 sets neither count, so the values from the previous
                ' series or call stay in place.
                If SheetData.Kreator_Wariant = 1 Then
                    ImpositionState.StackCount = 1
                End If
                If SheetData.Kreator_Wariant = 1 Then
                    ImpositionState.PlateSequenceNumber = 1
                End If

                If SheetData.Kreator_Wariant = 2 Then
                    ImpositionState.StackCount = 0
                End If
                If SheetData.Kreator_Wariant = 2 Then
                    ImpositionState.PlateSequenceNumber = 0
                End If

                If SheetData.Kreator_Wariant = 3 Then
                    ImpositionState.StackCount = 0
                End If
                If SheetData.Kreator_Wariant = 3 Then
                    ImpositionState.PlateSequenceNumber = 0
                End If

                ' Each series copies its own pair of BruttoH_/BruttoV_ fields into the shared
                ' GuideOffsetG/H, so anything that reads those fields sees only the series being
                ' laid out.
                ImpositionState.GuideOffsetG = BruttoH_A1
                ImpositionState.GuideOffsetH = BruttoV_A1

                ' AD and AE are the horizontal and vertical registration offsets for this series.
                ' The gap-shift step adds them to SettingsExporter.XPosition and StripHeightLimit
                ' for every cell of the series.
                ImpositionState.RegistrationOffsetAD = ImpositionState.RegistrationOffsetN
                ImpositionState.RegistrationOffsetAE = ImpositionState.RegistrationOffsetO
            End If

            ' Series 2 is variant 1's first two-column grid. Under variant 2 it is a single cell,
            ' and under variant 3 it is empty.
            If szereg_temp = 2 Then
                If SheetData.Kreator_Wariant = 1 Then
                    ImpositionState.StackCount = 1
                End If
                If SheetData.Kreator_Wariant = 1 Then
                    ImpositionState.PlateSequenceNumber = 2
                End If

                If SheetData.Kreator_Wariant = 2 Then
                    ImpositionState.StackCount = 1
                End If
                If SheetData.Kreator_Wariant = 2 Then
                    ImpositionState.PlateSequenceNumber = 1
                End If

                If SheetData.Kreator_Wariant = 3 Then
                    ImpositionState.StackCount = 0
                End If
                If SheetData.Kreator_Wariant = 3 Then
                    ImpositionState.PlateSequenceNumber = 0
                End If

                ImpositionState.GuideOffsetG = BruttoH_A2
                ImpositionState.GuideOffsetH = BruttoV_A2

                ImpositionState.RegistrationOffsetAD = ImpositionState.RegistrationOffsetP
                ImpositionState.RegistrationOffsetAE = ImpositionState.RegistrationOffsetQ

            End If

            ' From series 3 on, variant 3 also places cells. Here it is a single cell, the same
            ' grid variant 1 used in series 1.
            If szereg_temp = 3 Then
                If SheetData.Kreator_Wariant = 1 Then
                    ImpositionState.StackCount = 2
                End If
                If SheetData.Kreator_Wariant = 1 Then
                    ImpositionState.PlateSequenceNumber = 2
                End If

                If SheetData.Kreator_Wariant = 2 Then
                    ImpositionState.StackCount = 1
                End If
                If SheetData.Kreator_Wariant = 2 Then
                    ImpositionState.PlateSequenceNumber = 2
                End If

                If SheetData.Kreator_Wariant = 3 Then
                    ImpositionState.StackCount = 1
                End If
                If SheetData.Kreator_Wariant = 3 Then
                    ImpositionState.PlateSequenceNumber = 1
                End If

                ImpositionState.GuideOffsetG = BruttoH_A3
                ImpositionState.GuideOffsetH = BruttoV_A3

                ImpositionState.RegistrationOffsetAD = ImpositionState.RegistrationOffsetR
                ImpositionState.RegistrationOffsetAE = ImpositionState.RegistrationOffsetS

            End If

            If szereg_temp = 4 Then
                If SheetData.Kreator_Wariant = 1 Then
                    ImpositionState.StackCount = 2
                End If
                If SheetData.Kreator_Wariant = 1 Then
                    ImpositionState.PlateSequenceNumber = 4
                End If

                If SheetData.Kreator_Wariant = 2 Then
                    ImpositionState.StackCount = 2
                End If
                If SheetData.Kreator_Wariant = 2 Then
                    ImpositionState.PlateSequenceNumber = 2
                End If

                If SheetData.Kreator_Wariant = 3 Then
                    ImpositionState.StackCount = 1
                End If
                If SheetData.Kreator_Wariant = 3 Then
                    ImpositionState.PlateSequenceNumber = 2
                End If

                ImpositionState.GuideOffsetG = BruttoH_A4
                ImpositionState.GuideOffsetH = BruttoV_A4

                ImpositionState.RegistrationOffsetAD = ImpositionState.RegistrationOffsetT
                ImpositionState.RegistrationOffsetAE = ImpositionState.RegistrationOffsetU

            End If

            ' Series 5 gives variant 1 a 4x4 grid. Variant 2 gets 2x4 and variant 3 gets 2x2, each
            ' matching variant 1's grid one or two series back.
            If szereg_temp = 5 Then
                If SheetData.Kreator_Wariant = 1 Then
                    ImpositionState.StackCount = 4
                End If
                If SheetData.Kreator_Wariant = 1 Then
                    ImpositionState.PlateSequenceNumber = 4
                End If

                If SheetData.Kreator_Wariant = 2 Then
                    ImpositionState.StackCount = 2
                End If
                If SheetData.Kreator_Wariant = 2 Then
                    ImpositionState.PlateSequenceNumber = 4
                End If

                If SheetData.Kreator_Wariant = 3 Then
                    ImpositionState.StackCount = 2
                End If
                If SheetData.Kreator_Wariant = 3 Then
                    ImpositionState.PlateSequenceNumber = 2
                End If

                ImpositionState.GuideOffsetG = BruttoH_A5
                ImpositionState.GuideOffsetH = BruttoV_A5

                ImpositionState.RegistrationOffsetAD = ImpositionState.RegistrationOffsetV
                ImpositionState.RegistrationOffsetAE = ImpositionState.RegistrationOffsetW

            End If

            If szereg_temp = 6 Then
                If SheetData.Kreator_Wariant = 1 Then
                    ImpositionState.StackCount = 4
                End If
                If SheetData.Kreator_Wariant = 1 Then
                    ImpositionState.PlateSequenceNumber = 8
                End If

                If SheetData.Kreator_Wariant = 2 Then
                    ImpositionState.StackCount = 4
                End If
                If SheetData.Kreator_Wariant = 2 Then
                    ImpositionState.PlateSequenceNumber = 4
                End If

                If SheetData.Kreator_Wariant = 3 Then
                    ImpositionState.StackCount = 2
                End If
                If SheetData.Kreator_Wariant = 3 Then
                    ImpositionState.PlateSequenceNumber = 4
                End If

                ImpositionState.GuideOffsetG = BruttoH_A6
                ImpositionState.GuideOffsetH = BruttoV_A6

                ImpositionState.RegistrationOffsetAD = ImpositionState.RegistrationOffsetX
                ImpositionState.RegistrationOffsetAE = ImpositionState.RegistrationOffsetY

            End If

            ' Series 7 is the largest grid: 8 rows by 8 columns in variant 1, 64 cells.
            If szereg_temp = 7 Then
                If SheetData.Kreator_Wariant = 1 Then
                    ImpositionState.StackCount = 8
                End If
                If SheetData.Kreator_Wariant = 1 Then
                    ImpositionState.PlateSequenceNumber = 8
                End If

                If SheetData.Kreator_Wariant = 2 Then
                    ImpositionState.StackCount = 4
                End If
                If SheetData.Kreator_Wariant = 2 Then
                    ImpositionState.PlateSequenceNumber = 8
                End If

                If SheetData.Kreator_Wariant = 3 Then
                    ImpositionState.StackCount = 4
                End If
                If SheetData.Kreator_Wariant = 3 Then
                    ImpositionState.PlateSequenceNumber = 4
                End If

                ImpositionState.GuideOffsetG = BruttoH_A7
                ImpositionState.GuideOffsetH = BruttoV_A7

                ImpositionState.RegistrationOffsetAD = ImpositionState.RegistrationOffsetZ
                ImpositionState.RegistrationOffsetAE = ImpositionState.RegistrationOffsetAA

            End If

            ' Series 8 breaks the doubling pattern with grids of its own: 6x4 for variant 1, 2x6
            ' for variant 2 and 3x2 for variant 3.
            If szereg_temp = 8 Then
                If SheetData.Kreator_Wariant = 1 Then
                    ImpositionState.StackCount = 6
                End If
                If SheetData.Kreator_Wariant = 1 Then
                    ImpositionState.PlateSequenceNumber = 4
                End If

                If SheetData.Kreator_Wariant = 2 Then
                    ImpositionState.StackCount = 2
                End If
                If SheetData.Kreator_Wariant = 2 Then
                    ImpositionState.PlateSequenceNumber = 6
                End If

                If SheetData.Kreator_Wariant = 3 Then
                    ImpositionState.StackCount = 3
                End If
                If SheetData.Kreator_Wariant = 3 Then
                    ImpositionState.PlateSequenceNumber = 2
                End If

                ImpositionState.GuideOffsetG = BruttoH_DL
                ImpositionState.GuideOffsetH = BruttoV_DL

                ImpositionState.RegistrationOffsetAD = ImpositionState.RegistrationOffsetAB
                ImpositionState.RegistrationOffsetAE = ImpositionState.RegistrationOffsetAC

            End If

            ' Called once per series, after this series' counts and offsets are stored in
            ' ImpositionState and before any of its cells are placed.
            Imposition.LayoutCalculator.CalculateReductionOffsets()

            ' Rows form the outer loop and columns the inner one, so cells are visited row by row
            ' from the top-left. When a count is 0, For 1 To 0 runs no iterations, and the series
            ' places nothing.
            For _currentRow = 1 To ImpositionState.StackCount
                For _currentColumn = 1 To ImpositionState.PlateSequenceNumber

                    ' Leaving here skips the reset of _gapShiftX and _gapShiftY at the end
                    ' of the method, so the offsets of the interrupted cell stay in the fields.
                    If ImpositionState.IsRotated Then
                        ' IsRotated is checked before each cell, so cells placed before it became
                        ' true stay placed and no further series run.
                        Me.Close()
                        Exit Sub
                    End If

                    ' Single-sided, non-mirrored jobs always read plane 0 of the per-side arrays.
                    ' Otherwise the plane is aktualna - 1; for example, aktualna = 2 on a
                    ' double-sided job reads plane 1.
                    Dim cala_int As Integer
                    If SheetData.DoubleSided Or SheetData.Mirrored Then
                        cala_int = aktualna
                    Else
                        cala_int = 1
                    End If
                    ' Cleared for every cell so a cell whose flag is off never keeps the previous
                    ' cell's file number.
                    ImpositionState.PagesPerSheet = 0

                    If szereg_temp = 1 Then

                        If SheetData.zmianaTrzystronicowe Then A_jest = True
                        ' _cellRotationText changes only when the zmiana flag for this series is set.
                        ' Otherwise it keeps whatever an earlier cell, series or call left there,
                        ' and that value is still passed as the last argument at the real-file
                        ' placement below.
                        If SheetData.zmianaTrzystronicowe Then _cellRotationText = SheetData.ges3(_currentColumn - 1, _currentRow - 1, cala_int - 1, ImpositionState.ActiveSheetIndex)
                        ' Every series block follows the same pattern: the zmiana flag refreshes
                        ' the rotation text, then the series' Boolean array decides A_jest on both
                        ' branches. Arrays are indexed (column - 1, row - 1, plane), and the value
                        ' arrays take ImpositionState.ActiveSheetIndex as a fourth index.
                        If SheetData.A_kreator(_currentColumn - 1, _currentRow - 1, cala_int - 1) Then
                            ' The stored number is a 1-based row of Form_Glowna.DGW_ListaPlikowI,
                            ' and 0 means no file. The placement step below relies on this.
                            ImpositionState.PagesPerSheet = SheetData.PlacementsH(_currentColumn - 1, _currentRow - 1, cala_int - 1, ImpositionState.ActiveSheetIndex)
                            A_jest = True
                        Else
                            A_jest = False
                        End If

                    End If

                    ' Series 2 reads ges2, A2_kreator and PlacementsG. The other series each use
                    ' their own flag, ges array, Boolean array and placement array in the same
                    ' way.
                    If szereg_temp = 2 Then
                        If SheetData.zmianaDwustronicowe Then A_jest = True
                        If SheetData.zmianaDwustronicowe Then _cellRotationText = SheetData.ges2(_currentColumn - 1, _currentRow - 1, cala_int - 1, ImpositionState.ActiveSheetIndex)


                        If SheetData.A2_kreator(_currentColumn - 1, _currentRow - 1, cala_int - 1) Then
                            ImpositionState.PagesPerSheet = SheetData.PlacementsG(_currentColumn - 1, _currentRow - 1, cala_int - 1, ImpositionState.ActiveSheetIndex)
                            A_jest = True
                        Else
                            A_jest = False
                        End If

                    End If


                    If szereg_temp = 3 Then
                        If SheetData.zmianaTrójkolumnowe Then A_jest = True
                        If SheetData.zmianaTrójkolumnowe Then _cellRotationText = SheetData.ges4(_currentColumn - 1, _currentRow - 1, cala_int - 1, ImpositionState.ActiveSheetIndex)

                        If SheetData.A_4kolumnowe(_currentColumn - 1, _currentRow - 1, cala_int - 1) Then
                            ImpositionState.PagesPerSheet = SheetData.PlacementsF(_currentColumn - 1, _currentRow - 1, cala_int - 1, ImpositionState.ActiveSheetIndex)
                            A_jest = True
                        Else
                            A_jest = False
                        End If

                    End If

                    If szereg_temp = 4 Then

                        If SheetData.zmianaQuattro Then A_jest = True
                        If SheetData.zmianaQuattro Then _cellRotationText = SheetData.ges7(_currentColumn - 1, _currentRow - 1, cala_int - 1, ImpositionState.ActiveSheetIndex)
                        If SheetData.A_Quattro(_currentColumn - 1, _currentRow - 1, cala_int - 1) Then
                            ImpositionState.PagesPerSheet = SheetData.PlacementsE(_currentColumn - 1, _currentRow - 1, cala_int - 1, ImpositionState.ActiveSheetIndex)
                            A_jest = True
                        Else
                            A_jest = False
                        End If

                    End If

                    If szereg_temp = 5 Then

                        If SheetData.zmianaOcto Then A_jest = True
                        If SheetData.zmianaOcto Then _cellRotationText = SheetData.ges9(_currentColumn - 1, _currentRow - 1, cala_int - 1, ImpositionState.ActiveSheetIndex)

                        If SheetData.A_Octo(_currentColumn - 1, _currentRow - 1, cala_int - 1) Then
                            ImpositionState.PagesPerSheet = SheetData.PlacementsD(_currentColumn - 1, _currentRow - 1, cala_int - 1, ImpositionState.ActiveSheetIndex)
                            A_jest = True
                        Else
                            A_jest = False
                        End If

                    End If

                    ' Series 6 takes its file numbers from IloscPlikowUklad_wielokrotnosc rather
                    ' than a Placements array; the number means the same thing.
                    If szereg_temp = 6 Then

                        If SheetData.zmianaWielokrotnosc Then A_jest = True
                        If SheetData.zmianaWielokrotnosc Then _cellRotationText = SheetData.ges10(_currentColumn - 1, _currentRow - 1, cala_int - 1, ImpositionState.ActiveSheetIndex)

                        If SheetData.A_wielokrotnosc(_currentColumn - 1, _currentRow - 1, cala_int - 1) Then
                            ImpositionState.PagesPerSheet = SheetData.IloscPlikowUklad_wielokrotnosc(_currentColumn - 1, _currentRow - 1, cala_int - 1, ImpositionState.ActiveSheetIndex)
                            A_jest = True
                        Else
                            A_jest = False
                        End If

                    End If

                    If szereg_temp = 7 Then

                        If SheetData.zmianaKolumnyCzeroka Then A_jest = True
                        If SheetData.zmianaKolumnyCzeroka Then _cellRotationText = SheetData.ges5(_currentColumn - 1, _currentRow - 1, cala_int - 1, ImpositionState.ActiveSheetIndex)

                        If SheetData.A_kolumnyCzeroka(_currentColumn - 1, _currentRow - 1, cala_int - 1) Then
                            ImpositionState.PagesPerSheet = SheetData.PlacementsA(_currentColumn - 1, _currentRow - 1, cala_int - 1, ImpositionState.ActiveSheetIndex)
                            A_jest = True
                        Else
                            A_jest = False
                        End If

                    End If

                    ' The last series reads ges8, A_mimija and PlacementsC.
                    If szereg_temp = 8 Then
                        If SheetData.zmianaMimija Then A_jest = True
                        If SheetData.zmianaMimija Then _cellRotationText = SheetData.ges8(_currentColumn - 1, _currentRow - 1, cala_int - 1, ImpositionState.ActiveSheetIndex)

                        If SheetData.A_mimija(_currentColumn - 1, _currentRow - 1, cala_int - 1) Then
                            ImpositionState.PagesPerSheet = SheetData.PlacementsC(_currentColumn - 1, _currentRow - 1, cala_int - 1, ImpositionState.ActiveSheetIndex)
                            A_jest = True
                        Else
                            A_jest = False
                        End If

                    End If

                    ' The horizontal shift applies only when XPosition + AD is positive, and only
                    ' to columns past the middle. The division is floating-point: with 4 columns,
                    ' columns 3 and 4 get the shift; with 3 columns the middle is 1.5, so columns
                    ' 2 and 3 get it. For example, XPosition 5 and AD 2 give a shift of 7 for
                    ' those columns and 0 for the rest.
                    If SettingsExporter.XPosition + ImpositionState.RegistrationOffsetAD > 0 Then
                        If _currentColumn <= ImpositionState.PlateSequenceNumber / 2 Then _gapShiftX = 0
                        If _currentColumn > ImpositionState.PlateSequenceNumber / 2 Then _gapShiftX = SettingsExporter.XPosition + ImpositionState.RegistrationOffsetAD
                    Else
                        _gapShiftX = 0
                    End If

                    ' Rows follow the same rule against StackCount. With 6 rows, rows 4 to 6 get
                    ' StripHeightLimit + AE; with 3 rows, rows 2 and 3 get it. A sum of 0 or less
                    ' shifts no row.
                    If SettingsExporter.StripHeightLimit + ImpositionState.RegistrationOffsetAE > 0 Then
                        If _currentRow <= ImpositionState.StackCount / 2 Then _gapShiftY = 0
                        If _currentRow > ImpositionState.StackCount / 2 Then _gapShiftY = SettingsExporter.StripHeightLimit + ImpositionState.RegistrationOffsetAE
                    Else
                        _gapShiftY = 0
                    End If

                    ' Every call passes the same looked-up string, aktualna, and the current row
                    ' and column. Only the file number, the file value and the rotation differ
                    ' between a filled cell and a blank one.
                    If A_jest Then

                        If ImpositionState.PagesPerSheet = 0 Then
                            ' A flagged cell with file number 0 is still placed, with Nothing as
                            ' the file and rotation 0.
                            Umiesc_Strone_Na_arkuszu_I_Kreator(StringTable.StringTable.LookupString(111610), aktualna, 0, Nothing, _currentRow, _currentColumn, 0)
                        End If


                        If ImpositionState.PagesPerSheet <> 0 And A_jest Then
                            ' The file number is shifted by one to index the grid row, so file 1
                            ' reads row 0. Column 6 of that row supplies the value passed on as
                            ' text, and a number larger than the grid's row count throws.
                            If Form_Glowna.DGW_ListaPlikowI.Rows(ImpositionState.PagesPerSheet - 1).Cells(6).Value <> Nothing Then
                                ' The rotation argument converts _cellRotationText with CInt,
                                ' which throws InvalidCastException unless the text is numeric.
                                ' The text may come from an earlier cell, series or call when this
                                ' series' zmiana flag is off.
                                Umiesc_Strone_Na_arkuszu_I_Kreator(StringTable.StringTable.LookupString(111610), aktualna, ImpositionState.PagesPerSheet, Form_Glowna.DGW_ListaPlikowI.Rows(ImpositionState.PagesPerSheet - 1).Cells(6).Value.ToString, _currentRow, _currentColumn, CInt(_cellRotationText))
                            Else
                                ' Resetting to 0 keeps ImpositionState consistent with the blank
                                ' placement that follows, which passes 0 as the file number.
                                ImpositionState.PagesPerSheet = 0
                                Umiesc_Strone_Na_arkuszu_I_Kreator(StringTable.StringTable.LookupString(111610), aktualna, 0, Nothing, _currentRow, _currentColumn, 0)
                            End If
                        End If

                    End If

                    ' Marks are drawn only for cells that are placed, and only on the grid's outer
                    ' edges. A corner cell gets two edges, and a 1x1 grid gets all four. Series,
                    ' row, column and side are passed so each mark call can tell which grid it is
                    ' on.
                    If A_jest Then
                        If _currentRow = 1 Then RysujZnacznikiBruttoNettoKreator_GornaKrawedz(szereg_temp, _currentRow, _currentColumn, aktualna)
                        If _currentColumn = ImpositionState.PlateSequenceNumber Then RysujZnacznikiBruttoNettoKreator_PrawaKrawedz(szereg_temp, _currentRow, _currentColumn, aktualna)
                        If _currentRow = ImpositionState.StackCount Then RysujZnacznikiBruttoNettoKreator_DolnaKrawedz(szereg_temp, _currentRow, _currentColumn, aktualna)
                        If _currentColumn = 1 Then RysujZnacznikiBruttoNettoKreator_LewaKrawedz(szereg_temp, _currentRow, _currentColumn, aktualna)
                    End If
                Next
            Next
        Next

        ' Zeroed only after all eight series complete, so the last cell's shifts do not carry into
        ' the next call.
        _gapShiftX = 0
        _gapShiftY = 0

    End Sub

End Class
End Namespace
