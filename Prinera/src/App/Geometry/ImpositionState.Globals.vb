Namespace App.Geometry
''' <summary>
''' Further layout state read and written by the forms and the strip drawer.
''' </summary>
Partial Module ImpositionState
    ''' <summary>Length of the side margin marks; the left-edge counterpart of PlateIndexB (top) and PlateIndexC (bottom).</summary>
    Public SideMarginMarkLength As Integer = 0
    ''' <summary>Tint of the spot colour in percent, handed between the mark dialogs and the colour dialog.</summary>
    Public SpotTint As Single = 100
    ''' <summary>Per column and side: the column keeps its own spacing (the counterpart of CellLockedGrid for rows).</summary>
    Public ColumnLockedGrid(1, 1) As Boolean
    Public DigitalPrinterMode As Integer = 0
    ''' <summary>Sheet left out while the other sheets are processed.</summary>
    Public NumerOryginalu As Integer = 0
    ''' <summary>Start offsets of the net marks, one per mark edge.</summary>
    Public odstep_i_Nk_IN_POCZ(200) As Single
End Module
End Namespace
