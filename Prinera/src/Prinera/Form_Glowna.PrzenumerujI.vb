' Marks which rows of the page list DGW_ListaPlikowI sit on a sheet, then refreshes row colours,
' sheet headers and summary counters. PrzenumerujI first picks a highlight colour. When the active
' source tab matches a looked-up string and gripper-single mode is on, it rebuilds column 9 from
' the placement arrays PlacementsA to PlacementsH for sheets 1 to 10, starring and bolding used
' sheet headers in DGW_Arkusze. A second pass renumbers and colours every list row, counting "-"
' rows into SettingsExporter.RetryCount. It then sets the impose buttons, rebuilds
' ImpositionState.RecentFilesList and writes counts to GP_ListaStronMono, using
' ImpositionState.ActiveSheetIndex and OutputPageCount as loop counters.
Imports DevComponents.DotNetBar
Imports App.Geometry
Imports SettingsExport
Imports KeyHandling

Namespace Prinera
Partial Public Class Form_Glowna : Inherits Office2007RibbonForm

    ''' <summary>
    ''' Shared font for the columns of sheets that have no placement, applied when the headers are
    ''' reset at the start of the gripper-mode pass; it is created once and reused on every call.
    ''' </summary>
    Private Shared ReadOnly fontArkuszZwykly As New Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular)
    ''' <summary>
    ''' Shared bold font for the columns of sheets that hold at least one placement; a sheet's
    ''' column switches to it as soon as any placement on either side of that sheet is found.
    ''' </summary>
    Private Shared ReadOnly fontArkuszPogrubiony As New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold)

#Region "Przenumerowanie stron wydruku"

    ''' <summary>
    ''' Reads the placement arrays and grid cells, writes back into both grids, and updates several
    ''' ImpositionState and SettingsExporter fields, so callers see those fields changed after it
    ''' returns.
    ''' </summary>
    Public Sub PrzenumerujI()
        ' Highlight colour for unplaced rows and mismatched sizes; if Zestaw is neither 1 nor 2 it
        ' keeps the default Color value, because neither If assigns it.
        Dim kolorzaznaczenia As Color

        If My.Settings.Zestaw = 1 Then
            kolorzaznaczenia = ColorBlue
        End If

        If My.Settings.Zestaw = 2 Then
            kolorzaznaczenia = ColorOrange
        End If

        Dim icol As Integer = 0
        Dim irow As Integer = 0
        Dim maxirow As Integer
        Dim maxicol As Integer
        Dim i As Integer = 0, k As Integer, maxk As Integer
        Dim maxi As Integer = 0

        ' The whole column 9 rebuild runs only in this mode; otherwise column 9 keeps whatever it
        ' already held, and the second pass colours rows from those older values.
        If SettingsExporter.ActiveSourceTab = Global.StringTable.StringTable.LookupString(71346) And ImpositionState.IsGripperSingleMode Then
            ' ActiveSheetIndex is borrowed as the sheet counter for both loops below, so its value
            ' is saved here and restored after them.
            k = ImpositionState.ActiveSheetIndex
            maxk = ((DGW_ListaPlikowI.Rows.Count) - 1)
            ' Every row starts as "-"; only rows found in a placement array are switched to
            ' "Arkusz" later, so any row left as "-" is one that no sheet references.
            For i = 0 To maxk
                DGW_ListaPlikowI.Item(9, i).Value = "-"
            Next
            ' Reset pass over sheets 1 to 10. It needs DGW_Arkusze to have at least 10 columns,
            ' because sheet n maps to column n - 1.
            ImpositionState.ActiveSheetIndex = 1
            While ImpositionState.ActiveSheetIndex <= 10

                ' Clears each sheet's done flag so that only sheets that actually contain a
                ' placement in this call end up True.
                SheetData.PageDone(ImpositionState.ActiveSheetIndex) = False

                ' Header cell in row 0 shows the plain sheet number; a sheet with placements later
                ' gets "n*" instead.
                DGW_Arkusze(ImpositionState.ActiveSheetIndex - 1, 0).Value = ImpositionState.ActiveSheetIndex
                DGW_Arkusze.Columns(ImpositionState.ActiveSheetIndex - 1).DefaultCellStyle.Font = fontArkuszZwykly

                ImpositionState.ActiveSheetIndex = ImpositionState.ActiveSheetIndex + 1

            End While

            ' Marking pass. The fourth index of every placement array is the sheet number 1 to 10,
            ' and the third index selects side 0 or 1.
            ImpositionState.ActiveSheetIndex = 1
            While ImpositionState.ActiveSheetIndex <= 10

                ' Bounds are read from each array's own first two dimensions, so the eight arrays
                ' may differ in size.
                maxirow = SheetData.PlacementsA.GetLength(0) - 1
                For irow = 0 To maxirow
                    maxicol = SheetData.PlacementsA.GetLength(1) - 1
                    For icol = 0 To maxicol

                        ' A positive entry is a 1-based row number in DGW_ListaPlikowI; zero or
                        ' negative means an empty slot and is skipped.
                        If SheetData.PlacementsA(irow, icol, 0, ImpositionState.ActiveSheetIndex) > 0 Then

                            ' Worked example: PlacementsA(0, 1, 0, 2) = 3 marks list row index 2
                            ' (the third row) as "Arkusz", and the next lines star and bold the
                            ' header of sheet 2 in column 1.
                            Me.DGW_ListaPlikowI.Item(9, SheetData.PlacementsA(irow, icol, 0, ImpositionState.ActiveSheetIndex) - 1).Value = "Arkusz"
                            SheetData.PageDone(ImpositionState.ActiveSheetIndex) = True

                            ' Repeated hits on the same sheet rewrite the same "n*" text and bold
                            ' font, so the order in which slots are found does not change the
                            ' result.
                            DGW_Arkusze(ImpositionState.ActiveSheetIndex - 1, 0).Value = CStr(ImpositionState.ActiveSheetIndex) & "*"

                            DGW_Arkusze.Columns(ImpositionState.ActiveSheetIndex - 1).DefaultCellStyle.Font = fontArkuszPogrubiony

                        End If

                    Next
                Next

                ' PlacementsB to PlacementsH are scanned the same way on side 0; a row referenced
                ' by any of the eight arrays ends up marked.
                maxirow = SheetData.PlacementsB.GetLength(0) - 1
                For irow = 0 To maxirow
                    maxicol = SheetData.PlacementsB.GetLength(1) - 1
                    For icol = 0 To maxicol

                        If SheetData.PlacementsB(irow, icol, 0, ImpositionState.ActiveSheetIndex) > 0 Then

                            Me.DGW_ListaPlikowI.Item(9, SheetData.PlacementsB(irow, icol, 0, ImpositionState.ActiveSheetIndex) - 1).Value = "Arkusz"
                            SheetData.PageDone(ImpositionState.ActiveSheetIndex) = True

                            DGW_Arkusze(ImpositionState.ActiveSheetIndex - 1, 0).Value = CStr(ImpositionState.ActiveSheetIndex) & "*"

                            DGW_Arkusze.Columns(ImpositionState.ActiveSheetIndex - 1).DefaultCellStyle.Font = fontArkuszPogrubiony
                        End If

                    Next
                Next

                maxirow = SheetData.PlacementsC.GetLength(0) - 1

                For irow = 0 To maxirow
                    maxicol = SheetData.PlacementsC.GetLength(1) - 1

                    For icol = 0 To maxicol

                        If SheetData.PlacementsC(irow, icol, 0, ImpositionState.ActiveSheetIndex) > 0 Then

                            Me.DGW_ListaPlikowI.Item(9, SheetData.PlacementsC(irow, icol, 0, ImpositionState.ActiveSheetIndex) - 1).Value = "Arkusz"
                            SheetData.PageDone(ImpositionState.ActiveSheetIndex) = True

                            DGW_Arkusze(ImpositionState.ActiveSheetIndex - 1, 0).Value = CStr(ImpositionState.ActiveSheetIndex) & "*"

                            DGW_Arkusze.Columns(ImpositionState.ActiveSheetIndex - 1).DefaultCellStyle.Font = fontArkuszPogrubiony

                        End If

                    Next
                Next

                maxirow = SheetData.PlacementsD.GetLength(0) - 1

                For irow = 0 To maxirow
                    maxicol = SheetData.PlacementsD.GetLength(1) - 1

                    For icol = 0 To maxicol

                        If SheetData.PlacementsD(irow, icol, 0, ImpositionState.ActiveSheetIndex) > 0 Then

                            Me.DGW_ListaPlikowI.Item(9, SheetData.PlacementsD(irow, icol, 0, ImpositionState.ActiveSheetIndex) - 1).Value = "Arkusz"
                            SheetData.PageDone(ImpositionState.ActiveSheetIndex) = True

                            DGW_Arkusze(ImpositionState.ActiveSheetIndex - 1, 0).Value = CStr(ImpositionState.ActiveSheetIndex) & "*"

                            DGW_Arkusze.Columns(ImpositionState.ActiveSheetIndex - 1).DefaultCellStyle.Font = fontArkuszPogrubiony
                        End If

                    Next
                Next

                maxirow = SheetData.PlacementsE.GetLength(0) - 1

                For irow = 0 To maxirow
                    maxicol = SheetData.PlacementsE.GetLength(1) - 1

                    For icol = 0 To maxicol

                        If SheetData.PlacementsE(irow, icol, 0, ImpositionState.ActiveSheetIndex) > 0 Then

                            Me.DGW_ListaPlikowI.Item(9, SheetData.PlacementsE(irow, icol, 0, ImpositionState.ActiveSheetIndex) - 1).Value = "Arkusz"
                            SheetData.PageDone(ImpositionState.ActiveSheetIndex) = True

                            DGW_Arkusze(ImpositionState.ActiveSheetIndex - 1, 0).Value = CStr(ImpositionState.ActiveSheetIndex) & "*"

                            DGW_Arkusze.Columns(ImpositionState.ActiveSheetIndex - 1).DefaultCellStyle.Font = fontArkuszPogrubiony
                        End If

                    Next
                Next

                maxirow = SheetData.PlacementsF.GetLength(0) - 1

                For irow = 0 To maxirow
                    maxicol = SheetData.PlacementsF.GetLength(1) - 1

                    For icol = 0 To maxicol

                        If SheetData.PlacementsF(irow, icol, 0, ImpositionState.ActiveSheetIndex) > 0 Then

                            Me.DGW_ListaPlikowI.Item(9, SheetData.PlacementsF(irow, icol, 0, ImpositionState.ActiveSheetIndex) - 1).Value = "Arkusz"
                            SheetData.PageDone(ImpositionState.ActiveSheetIndex) = True

                            DGW_Arkusze(ImpositionState.ActiveSheetIndex - 1, 0).Value = CStr(ImpositionState.ActiveSheetIndex) & "*"

                            DGW_Arkusze.Columns(ImpositionState.ActiveSheetIndex - 1).DefaultCellStyle.Font = fontArkuszPogrubiony
                        End If

                    Next
                Next

                maxirow = SheetData.PlacementsG.GetLength(0) - 1

                For irow = 0 To maxirow
                    maxicol = SheetData.PlacementsG.GetLength(1) - 1

                    For icol = 0 To maxicol

                        If SheetData.PlacementsG(irow, icol, 0, ImpositionState.ActiveSheetIndex) > 0 Then

                            Me.DGW_ListaPlikowI.Item(9, SheetData.PlacementsG(irow, icol, 0, ImpositionState.ActiveSheetIndex) - 1).Value = "Arkusz"
                            SheetData.PageDone(ImpositionState.ActiveSheetIndex) = True

                            DGW_Arkusze(ImpositionState.ActiveSheetIndex - 1, 0).Value = CStr(ImpositionState.ActiveSheetIndex) & "*"

                            DGW_Arkusze.Columns(ImpositionState.ActiveSheetIndex - 1).DefaultCellStyle.Font = fontArkuszPogrubiony
                        End If

                    Next
                Next

                maxirow = SheetData.PlacementsH.GetLength(0) - 1

                For irow = 0 To maxirow
                    maxicol = SheetData.PlacementsH.GetLength(1) - 1

                    For icol = 0 To maxicol

                        If SheetData.PlacementsH(irow, icol, 0, ImpositionState.ActiveSheetIndex) > 0 Then

                            Me.DGW_ListaPlikowI.Item(9, SheetData.PlacementsH(irow, icol, 0, ImpositionState.ActiveSheetIndex) - 1).Value = "Arkusz"
                            SheetData.PageDone(ImpositionState.ActiveSheetIndex) = True

                            DGW_Arkusze(ImpositionState.ActiveSheetIndex - 1, 0).Value = CStr(ImpositionState.ActiveSheetIndex) & "*"

                            DGW_Arkusze.Columns(ImpositionState.ActiveSheetIndex - 1).DefaultCellStyle.Font = fontArkuszPogrubiony
                        End If

                    Next
                Next

                ' Side 1 of all eight arrays is scanned only for double-sided or mirrored jobs, so
                ' pages placed only on side 1 of a single-sided job stay "-".
                If SheetData.DoubleSided Or SheetData.Mirrored Then

                    maxirow = SheetData.PlacementsA.GetLength(0) - 1
                    For irow = 0 To maxirow
                        maxicol = SheetData.PlacementsA.GetLength(1) - 1
                        For icol = 0 To maxicol

                            ' Same rule as side 0: a positive value is a 1-based list row, and it
                            ' marks both the row and the current sheet.
                            If SheetData.PlacementsA(irow, icol, 1, ImpositionState.ActiveSheetIndex) > 0 Then

                                Me.DGW_ListaPlikowI.Item(9, SheetData.PlacementsA(irow, icol, 1, ImpositionState.ActiveSheetIndex) - 1).Value = "Arkusz"
                                SheetData.PageDone(ImpositionState.ActiveSheetIndex) = True

                                DGW_Arkusze(ImpositionState.ActiveSheetIndex - 1, 0).Value = CStr(ImpositionState.ActiveSheetIndex) & "*"

                                DGW_Arkusze.Columns(ImpositionState.ActiveSheetIndex - 1).DefaultCellStyle.Font = fontArkuszPogrubiony
                            End If

                        Next
                    Next

                    maxirow = SheetData.PlacementsB.GetLength(0) - 1
                    For irow = 0 To maxirow
                        maxicol = SheetData.PlacementsB.GetLength(1) - 1
                        For icol = 0 To maxicol

                            If SheetData.PlacementsB(irow, icol, 1, ImpositionState.ActiveSheetIndex) > 0 Then

                                Me.DGW_ListaPlikowI.Item(9, SheetData.PlacementsB(irow, icol, 1, ImpositionState.ActiveSheetIndex) - 1).Value = "Arkusz"
                                SheetData.PageDone(ImpositionState.ActiveSheetIndex) = True

                                DGW_Arkusze(ImpositionState.ActiveSheetIndex - 1, 0).Value = CStr(ImpositionState.ActiveSheetIndex) & "*"

                                DGW_Arkusze.Columns(ImpositionState.ActiveSheetIndex - 1).DefaultCellStyle.Font = fontArkuszPogrubiony
                            End If

                        Next
                    Next

                    maxirow = SheetData.PlacementsC.GetLength(0) - 1

                    For irow = 0 To maxirow
                        maxicol = SheetData.PlacementsC.GetLength(1) - 1

                        For icol = 0 To maxicol

                            If SheetData.PlacementsC(irow, icol, 1, ImpositionState.ActiveSheetIndex) > 0 Then

                                Me.DGW_ListaPlikowI.Item(9, SheetData.PlacementsC(irow, icol, 1, ImpositionState.ActiveSheetIndex) - 1).Value = "Arkusz"
                                SheetData.PageDone(ImpositionState.ActiveSheetIndex) = True

                                DGW_Arkusze(ImpositionState.ActiveSheetIndex - 1, 0).Value = CStr(ImpositionState.ActiveSheetIndex) & "*"

                                DGW_Arkusze.Columns(ImpositionState.ActiveSheetIndex - 1).DefaultCellStyle.Font = fontArkuszPogrubiony

                            End If

                        Next
                    Next

                    maxirow = SheetData.PlacementsD.GetLength(0) - 1

                    For irow = 0 To maxirow
                        maxicol = SheetData.PlacementsD.GetLength(1) - 1

                        For icol = 0 To maxicol

                            If SheetData.PlacementsD(irow, icol, 1, ImpositionState.ActiveSheetIndex) > 0 Then

                                Me.DGW_ListaPlikowI.Item(9, SheetData.PlacementsD(irow, icol, 1, ImpositionState.ActiveSheetIndex) - 1).Value = "Arkusz"
                                SheetData.PageDone(ImpositionState.ActiveSheetIndex) = True

                                DGW_Arkusze(ImpositionState.ActiveSheetIndex - 1, 0).Value = CStr(ImpositionState.ActiveSheetIndex) & "*"

                                DGW_Arkusze.Columns(ImpositionState.ActiveSheetIndex - 1).DefaultCellStyle.Font = fontArkuszPogrubiony
                            End If

                        Next
                    Next

                    maxirow = SheetData.PlacementsE.GetLength(0) - 1

                    For irow = 0 To maxirow
                        maxicol = SheetData.PlacementsE.GetLength(1) - 1

                        For icol = 0 To maxicol

                            If SheetData.PlacementsE(irow, icol, 1, ImpositionState.ActiveSheetIndex) > 0 Then

                                Me.DGW_ListaPlikowI.Item(9, SheetData.PlacementsE(irow, icol, 1, ImpositionState.ActiveSheetIndex) - 1).Value = "Arkusz"
                                SheetData.PageDone(ImpositionState.ActiveSheetIndex) = True

                                DGW_Arkusze(ImpositionState.ActiveSheetIndex - 1, 0).Value = CStr(ImpositionState.ActiveSheetIndex) & "*"

                                DGW_Arkusze.Columns(ImpositionState.ActiveSheetIndex - 1).DefaultCellStyle.Font = fontArkuszPogrubiony
                            End If

                        Next
                    Next

                    maxirow = SheetData.PlacementsF.GetLength(0) - 1

                    For irow = 0 To maxirow
                        maxicol = SheetData.PlacementsF.GetLength(1) - 1

                        For icol = 0 To maxicol

                            If SheetData.PlacementsF(irow, icol, 1, ImpositionState.ActiveSheetIndex) > 0 Then

                                Me.DGW_ListaPlikowI.Item(9, SheetData.PlacementsF(irow, icol, 1, ImpositionState.ActiveSheetIndex) - 1).Value = "Arkusz"
                                SheetData.PageDone(ImpositionState.ActiveSheetIndex) = True

                                DGW_Arkusze(ImpositionState.ActiveSheetIndex - 1, 0).Value = CStr(ImpositionState.ActiveSheetIndex) & "*"


                                DGW_Arkusze.Columns(ImpositionState.ActiveSheetIndex - 1).DefaultCellStyle.Font = fontArkuszPogrubiony
                            End If

                        Next
                    Next

                    maxirow = SheetData.PlacementsG.GetLength(0) - 1

                    For irow = 0 To maxirow
                        maxicol = SheetData.PlacementsG.GetLength(1) - 1

                        For icol = 0 To maxicol

                            If SheetData.PlacementsG(irow, icol, 1, ImpositionState.ActiveSheetIndex) > 0 Then

                                Me.DGW_ListaPlikowI.Item(9, SheetData.PlacementsG(irow, icol, 1, ImpositionState.ActiveSheetIndex) - 1).Value = "Arkusz"
                                SheetData.PageDone(ImpositionState.ActiveSheetIndex) = True


                                DGW_Arkusze(ImpositionState.ActiveSheetIndex - 1, 0).Value = CStr(ImpositionState.ActiveSheetIndex) & "*"


                                DGW_Arkusze.Columns(ImpositionState.ActiveSheetIndex - 1).DefaultCellStyle.Font = fontArkuszPogrubiony
                            End If

                        Next
                    Next

                    maxirow = SheetData.PlacementsH.GetLength(0) - 1

                    For irow = 0 To maxirow
                        maxicol = SheetData.PlacementsH.GetLength(1) - 1

                        For icol = 0 To maxicol

                            If SheetData.PlacementsH(irow, icol, 1, ImpositionState.ActiveSheetIndex) > 0 Then

                                Me.DGW_ListaPlikowI.Item(9, SheetData.PlacementsH(irow, icol, 1, ImpositionState.ActiveSheetIndex) - 1).Value = "Arkusz"
                                SheetData.PageDone(ImpositionState.ActiveSheetIndex) = True


                                DGW_Arkusze(ImpositionState.ActiveSheetIndex - 1, 0).Value = CStr(ImpositionState.ActiveSheetIndex) & "*"


                                DGW_Arkusze.Columns(ImpositionState.ActiveSheetIndex - 1).DefaultCellStyle.Font = fontArkuszPogrubiony
                            End If

                        Next
                    Next
                End If
                ' Advances to the next sheet; the While stops after sheet 10 whatever size the
                ' placement arrays have.
                ImpositionState.ActiveSheetIndex = ImpositionState.ActiveSheetIndex + 1

            End While

            ' Restores the sheet that was active before the call, so the selection is unchanged by
            ' the recount.
            ImpositionState.ActiveSheetIndex = k
        End If

        ' RetryCount is reused here as the tally of rows still marked "-", and it feeds the
        ' summary text at the end.
        SettingsExporter.RetryCount = 0
        maxi = Me.DGW_ListaPlikowI.Rows.Count - 1

        ' OutputPageCount is the loop variable, so after the loop it holds the row count, one past
        ' the last index; other code reading it afterwards sees that value.
        For ImpositionState.OutputPageCount = 0 To maxi
            ' Column 0 shows a 1-based sequence number, so a row at index 4 displays 5 whatever
            ' order it had before.
            DGW_ListaPlikowI(0, ImpositionState.OutputPageCount).Value = ImpositionState.OutputPageCount + 1

            ' Column 20 is green only when column 19 holds exactly "5" and red for every other
            ' value, including empty.
            If DGW_ListaPlikowI(19, ImpositionState.OutputPageCount).Value = "5" Then
                DGW_ListaPlikowI.Item(20, ImpositionState.OutputPageCount).Style.BackColor = Color.Green
                DGW_ListaPlikowI.Item(20, ImpositionState.OutputPageCount).Style.SelectionBackColor = Color.Green
            Else
                DGW_ListaPlikowI.Item(20, ImpositionState.OutputPageCount).Style.BackColor = Color.Red
                DGW_ListaPlikowI.Item(20, ImpositionState.OutputPageCount).Style.SelectionBackColor = Color.Red
            End If

            ' Empty column 17 cells are filled with 0, so the = 0 test lower in this same pass
            ' always compares against a value.
            If DGW_ListaPlikowI(17, ImpositionState.OutputPageCount).Value = Nothing Then
                DGW_ListaPlikowI(17, ImpositionState.OutputPageCount).Value = 0
            End If

            ' Rows still "-" get the highlight colour in column 0 and are counted; when column 9
            ' was not rebuilt this call, this reads its earlier contents.
            If CStr(DGW_ListaPlikowI(9, ImpositionState.OutputPageCount).Value) = "-" Then

                DGW_ListaPlikowI.Item(0, ImpositionState.OutputPageCount).Style.BackColor = kolorzaznaczenia
                DGW_ListaPlikowI.Item(0, ImpositionState.OutputPageCount).Style.SelectionBackColor = kolorzaznaczenia

                SettingsExporter.RetryCount = SettingsExporter.RetryCount + 1

            End If

            ' Rows on a sheet get a white background and a black selection background in column 0,
            ' which also overwrites any highlight left from an earlier call.
            If CStr(DGW_ListaPlikowI(9, ImpositionState.OutputPageCount).Value) = "Arkusz" Then

                DGW_ListaPlikowI.Item(0, ImpositionState.OutputPageCount).Style.BackColor = Color.White
                DGW_ListaPlikowI.Item(0, ImpositionState.OutputPageCount).Style.SelectionBackColor = Color.Black

            End If

            ' Outside gripper-single mode, the size columns 3 and 4 are checked against the net
            ' width and height controls; in gripper mode both are simply shown black.
            If Not ImpositionState.IsGripperSingleMode Then

                If DGW_ListaPlikowI(3, ImpositionState.OutputPageCount).Value <> Nothing Then

                    ' The control value is rounded to one decimal before comparison, so a cell
                    ' holding 210.0 matches a control at 210.04 but not one at 210.06.
                    If DGW_ListaPlikowI(3, ImpositionState.OutputPageCount).Value <> Math.Round(NUD_HNetto_i.Value, 1) Then
                        DGW_ListaPlikowI.Item(3, ImpositionState.OutputPageCount).Style.ForeColor = kolorzaznaczenia
                        DGW_ListaPlikowI.Item(3, ImpositionState.OutputPageCount).Style.SelectionForeColor = kolorzaznaczenia
                    Else
                        DGW_ListaPlikowI.Item(3, ImpositionState.OutputPageCount).Style.ForeColor = Color.Black
                        ' When the size matches, the selection text colour is copied from column 1
                        ' of the same row, so a matching cell looks like the file-name cell when
                        ' selected.
                        DGW_ListaPlikowI.Item(3, ImpositionState.OutputPageCount).Style.SelectionForeColor = DGW_ListaPlikowI.Item(1, ImpositionState.OutputPageCount).Style.SelectionForeColor
                    End If

                End If

                If DGW_ListaPlikowI(4, ImpositionState.OutputPageCount).Value <> Nothing Then

                    ' Same check for the height column against NUD_VNetto_i, also rounded to one
                    ' decimal.
                    If DGW_ListaPlikowI(4, ImpositionState.OutputPageCount).Value <> Math.Round(NUD_VNetto_i.Value, 1) Then
                        DGW_ListaPlikowI.Item(4, ImpositionState.OutputPageCount).Style.ForeColor = kolorzaznaczenia
                        DGW_ListaPlikowI.Item(4, ImpositionState.OutputPageCount).Style.SelectionForeColor = kolorzaznaczenia

                    Else
                        DGW_ListaPlikowI.Item(4, ImpositionState.OutputPageCount).Style.ForeColor = Color.Black
                        DGW_ListaPlikowI.Item(4, ImpositionState.OutputPageCount).Style.SelectionForeColor = DGW_ListaPlikowI.Item(1, ImpositionState.OutputPageCount).Style.SelectionForeColor
                    End If

                End If
            Else
                ' Gripper mode resets both size columns to the normal look, clearing any highlight
                ' left from an earlier call in the other mode.
                DGW_ListaPlikowI.Item(3, ImpositionState.OutputPageCount).Style.ForeColor = Color.Black
                DGW_ListaPlikowI.Item(3, ImpositionState.OutputPageCount).Style.SelectionForeColor = DGW_ListaPlikowI.Item(1, ImpositionState.OutputPageCount).Style.SelectionForeColor

                DGW_ListaPlikowI.Item(4, ImpositionState.OutputPageCount).Style.ForeColor = Color.Black
                DGW_ListaPlikowI.Item(4, ImpositionState.OutputPageCount).Style.SelectionForeColor = DGW_ListaPlikowI.Item(1, ImpositionState.OutputPageCount).Style.SelectionForeColor

            End If


            ' Column 2 text is black when column 17 is 0, including the 0 written above for empty
            ' cells, and red for any other value.
            If DGW_ListaPlikowI(17, ImpositionState.OutputPageCount).Value = 0 Then
                DGW_ListaPlikowI.Item(2, ImpositionState.OutputPageCount).Style.ForeColor = Color.Black
                DGW_ListaPlikowI.Item(2, ImpositionState.OutputPageCount).Style.SelectionForeColor = Color.White
            Else
                DGW_ListaPlikowI.Item(2, ImpositionState.OutputPageCount).Style.ForeColor = Color.Red
                DGW_ListaPlikowI.Item(2, ImpositionState.OutputPageCount).Style.SelectionForeColor = Color.Red
            End If

            ' Column 1 is always left-aligned and black, and columns 3 and 4 copy their selection
            ' colour from it.
            DGW_ListaPlikowI.Item(1, ImpositionState.OutputPageCount).Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            DGW_ListaPlikowI.Item(1, ImpositionState.OutputPageCount).Style.ForeColor = Color.Black


        Next

        ' Button state is only changed outside gripper-single mode; in that mode the buttons keep
        ' whatever state they had.
        If Not ImpositionState.IsGripperSingleMode Then

            ' The two impose buttons are off when MergeCount is zero and on for any other value.
            If SettingsExporter.MergeCount = 0 Then
                Me.ButtonX3_WykonajImpozycje_I.Enabled = False
                Me.ButtonX3_WykonajImpozycje.Enabled = False
            Else
                Me.ButtonX3_WykonajImpozycje_I.Enabled = True
                Me.ButtonX3_WykonajImpozycje.Enabled = True
            End If

            ' The mock-up button follows the first impose button, so all three share one enabled
            ' state.
            Me.ButtonX_WykonajIMakieteI.Enabled = Me.ButtonX3_WykonajImpozycje_I.Enabled

        End If

        ' Cleared first so the list reflects only the rows present now.
        ImpositionState.RecentFilesList.Clear()

        For Each row As DataGridViewRow In DGW_ListaPlikowI.Rows
            ' Column 6 of each row is read as a string; Contains below keeps one entry per
            ' distinct value, in first-seen order.
            Dim item As [String] = CType(DGW_ListaPlikowI(6, row.Index).Value, [String])

            If Not ImpositionState.RecentFilesList.Contains(item) Then
                ImpositionState.RecentFilesList.Add(item)

            End If

        Next


        ' FirstPageNumber receives the count of distinct column 6 values, e.g. five rows from two
        ' distinct entries give 2.
        ImpositionState.FirstPageNumber = ImpositionState.RecentFilesList.Count
        ' Summary text: the total row count, then the count of unplaced "-" rows, then the
        ' distinct-entry count, with the labels taken from resource strings.
        GP_ListaStronMono.Text = My.Resources.ResourceStrings.txtStron + " : " + CStr(DGW_ListaPlikowI.RowCount) + " ; " + CStr(SettingsExporter.RetryCount) + "/" + My.Resources.ResourceStrings.txtPlikow + " : " + CStr(ImpositionState.FirstPageNumber)
    End Sub

#End Region

End Class
End Namespace
