' Undoes a grouping of cells on the layered grids held in KeyHandling.SheetData. It switches off
' the two or three finer cells that form the group in one Enabled array and switches the single
' covering cell back on in a coarser Enabled array. The szereg value picks which pair of arrays is
' used. OrientationMode picks whether the group runs along the second index (1 or 3) or along the
' first (2), and the remainder of wiersz or kolumna picks the partner cells. After the primary
' cells, up to four independent flags repeat the same change at a reflected position, on the same
' kpage or on the other one, so linked copies change together. Some levels also reset a placement
' value for the active sheet at the restored cell.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Math
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    ''' <summary>
    ''' All effects are writes to shared arrays in KeyHandling.SheetData; nothing is returned and
    ''' nothing is read back. Each szereg value links a fixed pair of arrays in both orientation
    ''' modes: 7 maps A to B, 6 maps B to D, 5 maps D to E, 4 maps E to F, 3 maps F to G, and 8 maps
    ''' groups of three C cells to one E cell. The caller must pass indices whose partner and parent
    ''' cells exist; an index outside an array throws IndexOutOfRangeException and leaves the
    ''' earlier writes in place. A szereg or OrientationMode value with no branch changes nothing.
    ''' </summary>
    Sub UsunPodzial_kreator(szereg As Integer, kolumna As Integer, wiersz As Integer, kpage As Integer)

        ' Usunięcie podziału powstałego przy sumowaniu gazet
        If KeyHandling.SheetData.OrientationMode = 3 Or KeyHandling.SheetData.OrientationMode = 1 Then

            ' In OrientationMode 1 or 3, level 3 groups rows of EnabledF in pairs 0–1, 2–3 and so
            ' on, and each pair belongs to row wiersz/2 of EnabledG in the same column. EnabledG
            ' therefore needs half as many rows as EnabledF for the parent index to exist.
            If szereg = 3 Then
                ' An even wiersz is the first member of its pair, so its partner is wiersz+1. For
                ' example, wiersz 4 clears F rows 4 and 5 and restores G row 2.
                If wiersz Mod 2 = 0 Then
                    ' Both members of the pair are switched off, so every F cell that belongs to
                    ' the restored G cell ends up inactive, whichever member was passed in.
                    KeyHandling.SheetData.EnabledF(kolumna, wiersz, kpage) = False
                    KeyHandling.SheetData.EnabledF(kolumna, wiersz + 1, kpage) = False
                    ' VB's / operator gives a Double, and the value is narrowed to an Integer
                    ' index when used. It is exact here because wiersz is even. The fourth index
                    ' picks the entry for App.Geometry.ImpositionState.ActiveSheetIndex, so
                    ' placements stored for other sheet indices at this cell are not touched.
                    KeyHandling.SheetData.PlacementsG(kolumna, wiersz / 2, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                    ' The placement is reset on the same G cell that is switched back on here, so
                    ' the restored cell starts from 0 for the active sheet.
                    KeyHandling.SheetData.EnabledG(kolumna, wiersz / 2, kpage) = True
                    ' Usunięcie podziału powstałego przy sumowaniu gazet
                    If KeyHandling.SheetData.FlipSecondHalfRows Then
                        ' EnabledF.GetLength(0) - 1 - kolumna reflects the column across the first
                        ' dimension: with 4 columns, kolumna 0 maps to 3 and kolumna 1 maps to 2.
                        ' For any kolumna inside the array the difference is not negative, so Abs
                        ' leaves it unchanged. With an odd column count the middle column reflects
                        ' onto itself, and these writes just repeat the primary ones.
                        KeyHandling.SheetData.EnabledF(Abs(KeyHandling.SheetData.EnabledF.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                        KeyHandling.SheetData.EnabledF(Abs(KeyHandling.SheetData.EnabledF.GetLength(0) - 1 - kolumna), wiersz + 1, kpage) = False
                        ' The reflected column is taken from EnabledG's width but written into
                        ' PlacementsG, so the first two dimensions of PlacementsG must match
                        ' EnabledG. Only the column is reflected in this block; the G row stays
                        ' wiersz/2.
                        KeyHandling.SheetData.PlacementsG(Abs(KeyHandling.SheetData.EnabledG.GetLength(0) - 1 - kolumna), wiersz / 2, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                        KeyHandling.SheetData.EnabledG(Abs(KeyHandling.SheetData.EnabledG.GetLength(0) - 1 - kolumna), wiersz / 2, kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu półek
                    If KeyHandling.SheetData.FlipSecondHalfColumns Then
                        ' This block reflects the row and keeps the column. Rows wiersz and
                        ' wiersz+1 go to GetLength(1)-1-wiersz and GetLength(1)-2-wiersz. With 6 F
                        ' rows and wiersz 2, the reflected rows are 3 and 2, which again form one
                        ' complete pair.
                        KeyHandling.SheetData.EnabledF(kolumna, Abs(KeyHandling.SheetData.EnabledF.GetLength(1) - 1 - wiersz), kpage) = False
                        KeyHandling.SheetData.EnabledF(kolumna, Abs(KeyHandling.SheetData.EnabledF.GetLength(1) - 1 - (wiersz + 1)), kpage) = False
                        ' The G row is reflected against EnabledG's own row count. With 3 G rows
                        ' and wiersz 2, G row 1 maps to 3-1-1 = 1. This matches the reflected F
                        ' pair only when EnabledF has exactly twice as many rows as EnabledG.
                        KeyHandling.SheetData.PlacementsG(kolumna, Abs(KeyHandling.SheetData.EnabledG.GetLength(1) - 1 - wiersz / 2), kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                        KeyHandling.SheetData.EnabledG(kolumna, Abs(KeyHandling.SheetData.EnabledG.GetLength(1) - 1 - wiersz / 2), kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.DoubleSided Then
                        ' Abs(1 - kpage) turns kpage 0 into 1 and 1 into 0, so this block repeats
                        ' the column-reflected change on the other page index. It is tested
                        ' separately from FlipSecondHalfRows, so with both flags set the reflected
                        ' column changes on both page indices.
                        KeyHandling.SheetData.EnabledF(Abs(KeyHandling.SheetData.EnabledF.GetLength(0) - 1 - kolumna), wiersz, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledF(Abs(KeyHandling.SheetData.EnabledF.GetLength(0) - 1 - kolumna), wiersz + 1, Abs(1 - kpage)) = False
                        ' The active sheet's placement is reset at the reflected column on the
                        ' other page, the same cell that the next line switches on.
                        KeyHandling.SheetData.PlacementsG(Abs(KeyHandling.SheetData.EnabledG.GetLength(0) - 1 - kolumna), wiersz / 2, Abs(1 - kpage), App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                        KeyHandling.SheetData.EnabledG(Abs(KeyHandling.SheetData.EnabledG.GetLength(0) - 1 - kolumna), wiersz / 2, Abs(1 - kpage)) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.Mirrored Then
                        ' Mirrored combines the row reflection with the other page index. The pair
                        ' lands on reflected rows of page Abs(1-kpage), and the column stays
                        ' kolumna.
                        KeyHandling.SheetData.EnabledF(kolumna, Abs(KeyHandling.SheetData.EnabledF.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledF(kolumna, Abs(KeyHandling.SheetData.EnabledF.GetLength(1) - 1 - (wiersz + 1)), Abs(1 - kpage)) = False
                        ' Division binds tighter than subtraction, so wiersz / 2 is computed
                        ' first. With 3 G rows and wiersz 4, the index is 3-1-2 = 0, the parent of
                        ' reflected F rows 0 and 1.
                        KeyHandling.SheetData.PlacementsG(kolumna, Abs(KeyHandling.SheetData.EnabledG.GetLength(1) - 1 - wiersz / 2), Abs(1 - kpage), App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                        KeyHandling.SheetData.EnabledG(kolumna, Abs(KeyHandling.SheetData.EnabledG.GetLength(1) - 1 - wiersz / 2), Abs(1 - kpage)) = True
                    End If
                End If
                ' An odd wiersz is the second member of its pair, so its partner is wiersz-1 and
                ' its parent is (wiersz-1)/2. For example, wiersz 5 clears F rows 4 and 5 and
                ' restores G row 2, the same result as passing row 4. For a non-negative wiersz
                ' exactly one parity branch runs. A negative wiersz gives a remainder of -1 and
                ' matches neither branch.
                If wiersz Mod 2 = 1 Then
                    ' The two F writes cover the same pair as the even branch, listed starting
                    ' from the passed-in row.
                    KeyHandling.SheetData.EnabledF(kolumna, wiersz, kpage) = False
                    KeyHandling.SheetData.EnabledF(kolumna, wiersz - 1, kpage) = False
                    ' Subtracting 1 before dividing makes the result a whole number, so the Double
                    ' index converts to the intended row without rounding.
                    KeyHandling.SheetData.PlacementsG(kolumna, (wiersz - 1) / 2, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                    ' The parent G row is switched on only after its placement for the active
                    ' sheet has been reset.
                    KeyHandling.SheetData.EnabledG(kolumna, (wiersz - 1) / 2, kpage) = True
                    ' Usunięcie podziału powstałego przy sumowaniu gazet
                    If KeyHandling.SheetData.FlipSecondHalfRows Then
                        ' Same column reflection as in the even branch, this time for pair rows
                        ' wiersz and wiersz-1 on the same page.
                        KeyHandling.SheetData.EnabledF(Abs(KeyHandling.SheetData.EnabledF.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                        KeyHandling.SheetData.EnabledF(Abs(KeyHandling.SheetData.EnabledF.GetLength(0) - 1 - kolumna), wiersz - 1, kpage) = False
                        ' The column is reflected against EnabledG's width, and the row stays
                        ' (wiersz-1)/2.
                        KeyHandling.SheetData.PlacementsG(Abs(KeyHandling.SheetData.EnabledG.GetLength(0) - 1 - kolumna), (wiersz - 1) / 2, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                        KeyHandling.SheetData.EnabledG(Abs(KeyHandling.SheetData.EnabledG.GetLength(0) - 1 - kolumna), (wiersz - 1) / 2, kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu półek
                    If KeyHandling.SheetData.FlipSecondHalfColumns Then
                        ' Both rows of the pair are reflected. With 6 F rows and wiersz 5, rows 5
                        ' and 4 become 0 and 1.
                        KeyHandling.SheetData.EnabledF(kolumna, Abs(KeyHandling.SheetData.EnabledF.GetLength(1) - 1 - wiersz), kpage) = False
                        KeyHandling.SheetData.EnabledF(kolumna, Abs(KeyHandling.SheetData.EnabledF.GetLength(1) - 1 - (wiersz - 1)), kpage) = False
                        ' The parentheses make (wiersz-1)/2 come before the subtraction from
                        ' GetLength(1)-1. With 3 G rows and wiersz 5, G row 2 reflects to 0, which
                        ' matches F rows 0 and 1.
                        KeyHandling.SheetData.PlacementsG(kolumna, Abs(KeyHandling.SheetData.EnabledG.GetLength(1) - 1 - (wiersz - 1) / 2), kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                        KeyHandling.SheetData.EnabledG(kolumna, Abs(KeyHandling.SheetData.EnabledG.GetLength(1) - 1 - (wiersz - 1) / 2), kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.DoubleSided Then
                        ' Column-reflected copy of the odd-row pair on page Abs(1-kpage).
                        KeyHandling.SheetData.EnabledF(Abs(KeyHandling.SheetData.EnabledF.GetLength(0) - 1 - kolumna), wiersz, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledF(Abs(KeyHandling.SheetData.EnabledF.GetLength(0) - 1 - kolumna), wiersz - 1, Abs(1 - kpage)) = False
                        ' The placement on the other page is reset at the reflected column, with
                        ' the row still (wiersz-1)/2.
                        KeyHandling.SheetData.PlacementsG(Abs(KeyHandling.SheetData.EnabledG.GetLength(0) - 1 - kolumna), (wiersz - 1) / 2, Abs(1 - kpage), App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                        KeyHandling.SheetData.EnabledG(Abs(KeyHandling.SheetData.EnabledG.GetLength(0) - 1 - kolumna), (wiersz - 1) / 2, Abs(1 - kpage)) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.Mirrored Then
                        ' Row-reflected copy of the odd-row pair on the other page, with the
                        ' column unchanged.
                        KeyHandling.SheetData.EnabledF(kolumna, Abs(KeyHandling.SheetData.EnabledF.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledF(kolumna, Abs(KeyHandling.SheetData.EnabledF.GetLength(1) - 1 - (wiersz - 1)), Abs(1 - kpage)) = False
                        ' Combines the row reflection of (wiersz-1)/2 with the other page index
                        ' for the placement reset.
                        KeyHandling.SheetData.PlacementsG(kolumna, Abs(KeyHandling.SheetData.EnabledG.GetLength(1) - 1 - (wiersz - 1) / 2), Abs(1 - kpage), App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                        KeyHandling.SheetData.EnabledG(kolumna, Abs(KeyHandling.SheetData.EnabledG.GetLength(1) - 1 - (wiersz - 1) / 2), Abs(1 - kpage)) = True
                    End If
                End If
            End If

            ' In this mode level 4 groups along the first index instead. EnabledE columns 2k and
            ' 2k+1 fold into EnabledF column k on the same row, so EnabledF needs half the columns
            ' of EnabledE. Level 4 resets no placement value here, unlike level 3.
            If szereg = 4 Then
                ' An even kolumna pairs with kolumna+1. For example, kolumna 2 clears E columns 2
                ' and 3 and restores F column 1.
                If kolumna Mod 2 = 0 Then
                    ' The row index wiersz passes through unchanged, because grouping here runs
                    ' only across columns.
                    KeyHandling.SheetData.EnabledE(kolumna, wiersz, kpage) = False
                    KeyHandling.SheetData.EnabledE(kolumna + 1, wiersz, kpage) = False
                    ' kolumna / 2 is exact for an even kolumna, so the Double converts to the
                    ' intended F column.
                    KeyHandling.SheetData.EnabledF(kolumna / 2, wiersz, kpage) = True
                    ' Usunięcie podziału powstałego przy sumowaniu gazet
                    If KeyHandling.SheetData.FlipSecondHalfRows Then
                        ' FlipSecondHalfRows reflects the pair across EnabledE's columns. With 4 E
                        ' columns and kolumna 0, columns 3 and 2 are cleared on the same row.
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - (kolumna + 1)), wiersz, kpage) = False
                        ' kolumna / 2 is computed before the subtraction. With 2 F columns and
                        ' kolumna 0, the restored column is 2-1-0 = 1, which covers E columns 2
                        ' and 3.
                        KeyHandling.SheetData.EnabledF(Abs(KeyHandling.SheetData.EnabledF.GetLength(0) - 1 - kolumna / 2), wiersz, kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu półek
                    If KeyHandling.SheetData.FlipSecondHalfColumns Then
                        ' The row is reflected against EnabledE's row count, while the F write
                        ' below uses EnabledF's row count. Both land on the same row only if E and
                        ' F have equal row counts.
                        KeyHandling.SheetData.EnabledE(kolumna, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - wiersz), kpage) = False
                        KeyHandling.SheetData.EnabledE(kolumna + 1, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - wiersz), kpage) = False
                        ' F column kolumna/2 is restored on the reflected row, on the same page.
                        KeyHandling.SheetData.EnabledF(kolumna / 2, Abs(KeyHandling.SheetData.EnabledF.GetLength(1) - 1 - wiersz), kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.DoubleSided Then
                        ' The column-reflected pair is cleared on page Abs(1-kpage) as well.
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - kolumna), wiersz, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - (kolumna + 1)), wiersz, Abs(1 - kpage)) = False
                        ' The reflected F column is restored on the other page.
                        KeyHandling.SheetData.EnabledF(Abs(KeyHandling.SheetData.EnabledF.GetLength(0) - 1 - kolumna / 2), wiersz, Abs(1 - kpage)) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.Mirrored Then
                        ' The row-reflected pair is cleared on the other page, keeping columns
                        ' kolumna and kolumna+1.
                        KeyHandling.SheetData.EnabledE(kolumna, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledE(kolumna + 1, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        ' The F column stays kolumna/2, and only the row and page change.
                        KeyHandling.SheetData.EnabledF(kolumna / 2, Abs(KeyHandling.SheetData.EnabledF.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = True
                    End If
                End If
                ' An odd kolumna pairs with kolumna-1, and the parent is (kolumna-1)/2. For
                ' example, kolumna 3 clears E columns 3 and 2 and restores F column 1.
                If kolumna Mod 2 = 1 Then
                    KeyHandling.SheetData.EnabledE(kolumna, wiersz, kpage) = False
                    KeyHandling.SheetData.EnabledE(kolumna - 1, wiersz, kpage) = False
                    ' Subtracting 1 first keeps the division exact for an odd kolumna.
                    KeyHandling.SheetData.EnabledF((kolumna - 1) / 2, wiersz, kpage) = True
                    ' Usunięcie podziału powstałego przy sumowaniu gazet
                    If KeyHandling.SheetData.FlipSecondHalfRows Then
                        ' With 4 E columns and kolumna 3, the reflected pair is columns 0 and 1.
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - (kolumna - 1)), wiersz, kpage) = False
                        ' With 2 F columns and kolumna 3, (3-1)/2 = 1 reflects to 2-1-1 = 0, the
                        ' parent of E columns 0 and 1.
                        KeyHandling.SheetData.EnabledF(Abs(KeyHandling.SheetData.EnabledF.GetLength(0) - 1 - (kolumna - 1) / 2), wiersz, kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu półek
                    If KeyHandling.SheetData.FlipSecondHalfColumns Then
                        ' The row is reflected for the odd-column pair, and the columns stay
                        ' kolumna and kolumna-1.
                        KeyHandling.SheetData.EnabledE(kolumna, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - wiersz), kpage) = False
                        KeyHandling.SheetData.EnabledE(kolumna - 1, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - wiersz), kpage) = False
                        ' F column (kolumna-1)/2 is restored on the reflected row.
                        KeyHandling.SheetData.EnabledF((kolumna - 1) / 2, Abs(KeyHandling.SheetData.EnabledF.GetLength(1) - 1 - wiersz), kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.DoubleSided Then
                        ' The column-reflected odd pair is cleared on the other page.
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - kolumna), wiersz, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - (kolumna - 1)), wiersz, Abs(1 - kpage)) = False
                        ' The reflected parent column is restored on page Abs(1-kpage).
                        KeyHandling.SheetData.EnabledF(Abs(KeyHandling.SheetData.EnabledF.GetLength(0) - 1 - (kolumna - 1) / 2), wiersz, Abs(1 - kpage)) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.Mirrored Then
                        ' The row-reflected odd pair is cleared on the other page.
                        KeyHandling.SheetData.EnabledE(kolumna, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledE(kolumna - 1, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        ' F column (kolumna-1)/2 is restored on the reflected row of the other
                        ' page.
                        KeyHandling.SheetData.EnabledF((kolumna - 1) / 2, Abs(KeyHandling.SheetData.EnabledF.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = True
                    End If
                End If
            End If

            ' Level 5 follows the level 3 pattern one step lower. EnabledD rows pair up into
            ' EnabledE row wiersz/2 in the same column. No placement array is written at this
            ' level.
            If szereg = 5 Then
                ' An even wiersz pairs with wiersz+1. For example, wiersz 2 clears D rows 2 and 3
                ' and restores E row 1.
                If wiersz Mod 2 = 0 Then
                    KeyHandling.SheetData.EnabledD(kolumna, wiersz, kpage) = False
                    KeyHandling.SheetData.EnabledD(kolumna, wiersz + 1, kpage) = False
                    ' wiersz / 2 is exact for an even row.
                    KeyHandling.SheetData.EnabledE(kolumna, wiersz / 2, kpage) = True
                    ' Usunięcie podziału powstałego przy sumowaniu gazet
                    If KeyHandling.SheetData.FlipSecondHalfRows Then
                        ' The column is reflected against EnabledD's width, and the parent on the
                        ' next line against EnabledE's width. D and E need the same column count
                        ' for the reflected parent to sit above the reflected pair.
                        KeyHandling.SheetData.EnabledD(Abs(KeyHandling.SheetData.EnabledD.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                        KeyHandling.SheetData.EnabledD(Abs(KeyHandling.SheetData.EnabledD.GetLength(0) - 1 - kolumna), wiersz + 1, kpage) = False
                        ' E row wiersz/2 is restored in the reflected column.
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - kolumna), wiersz / 2, kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu półek
                    If KeyHandling.SheetData.FlipSecondHalfColumns Then
                        ' The D pair is reflected by row. With 4 D rows and wiersz 0, the pair
                        ' becomes rows 3 and 2.
                        KeyHandling.SheetData.EnabledD(kolumna, Abs(KeyHandling.SheetData.EnabledD.GetLength(1) - 1 - wiersz), kpage) = False
                        KeyHandling.SheetData.EnabledD(kolumna, Abs(KeyHandling.SheetData.EnabledD.GetLength(1) - 1 - (wiersz + 1)), kpage) = False
                        ' With 2 E rows and wiersz 0, the restored row is 2-1-0 = 1, the parent of
                        ' D rows 2 and 3.
                        KeyHandling.SheetData.EnabledE(kolumna, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - wiersz / 2), kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.DoubleSided Then
                        ' The column-reflected pair is cleared on the other page.
                        KeyHandling.SheetData.EnabledD(Abs(KeyHandling.SheetData.EnabledD.GetLength(0) - 1 - kolumna), wiersz, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledD(Abs(KeyHandling.SheetData.EnabledD.GetLength(0) - 1 - kolumna), wiersz + 1, Abs(1 - kpage)) = False
                        ' The reflected E column is restored on page Abs(1-kpage).
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - kolumna), wiersz / 2, Abs(1 - kpage)) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.Mirrored Then
                        ' The row-reflected pair is cleared on the other page.
                        KeyHandling.SheetData.EnabledD(kolumna, Abs(KeyHandling.SheetData.EnabledD.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledD(kolumna, Abs(KeyHandling.SheetData.EnabledD.GetLength(1) - 1 - (wiersz + 1)), Abs(1 - kpage)) = False
                        ' The reflected E row is restored on the other page, in column kolumna.
                        KeyHandling.SheetData.EnabledE(kolumna, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - wiersz / 2), Abs(1 - kpage)) = True
                    End If
                End If
                ' An odd wiersz pairs with wiersz-1. For example, wiersz 3 clears D rows 2 and 3
                ' and restores E row 1.
                If wiersz Mod 2 = 1 Then
                    KeyHandling.SheetData.EnabledD(kolumna, wiersz, kpage) = False
                    KeyHandling.SheetData.EnabledD(kolumna, wiersz - 1, kpage) = False
                    ' Subtracting before dividing keeps the E row index exact.
                    KeyHandling.SheetData.EnabledE(kolumna, (wiersz - 1) / 2, kpage) = True
                    ' Usunięcie podziału powstałego przy sumowaniu gazet
                    If KeyHandling.SheetData.FlipSecondHalfRows Then
                        ' Column reflection of the odd-row pair on the same page.
                        KeyHandling.SheetData.EnabledD(Abs(KeyHandling.SheetData.EnabledD.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                        KeyHandling.SheetData.EnabledD(Abs(KeyHandling.SheetData.EnabledD.GetLength(0) - 1 - kolumna), wiersz - 1, kpage) = False
                        ' The parent row is restored in the column reflected against EnabledE's
                        ' width.
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - kolumna), (wiersz - 1) / 2, kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu półek
                    If KeyHandling.SheetData.FlipSecondHalfColumns Then
                        ' With 4 D rows and wiersz 3, the reflected pair is rows 0 and 1.
                        KeyHandling.SheetData.EnabledD(kolumna, Abs(KeyHandling.SheetData.EnabledD.GetLength(1) - 1 - wiersz), kpage) = False
                        KeyHandling.SheetData.EnabledD(kolumna, Abs(KeyHandling.SheetData.EnabledD.GetLength(1) - 1 - (wiersz - 1)), kpage) = False
                        ' With 2 E rows, (3-1)/2 = 1 reflects to 0.
                        KeyHandling.SheetData.EnabledE(kolumna, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - (wiersz - 1) / 2), kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.DoubleSided Then
                        ' The column-reflected odd pair is cleared on the other page.
                        KeyHandling.SheetData.EnabledD(Abs(KeyHandling.SheetData.EnabledD.GetLength(0) - 1 - kolumna), wiersz, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledD(Abs(KeyHandling.SheetData.EnabledD.GetLength(0) - 1 - kolumna), wiersz - 1, Abs(1 - kpage)) = False
                        ' The reflected parent is restored on page Abs(1-kpage).
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - kolumna), (wiersz - 1) / 2, Abs(1 - kpage)) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.Mirrored Then
                        ' The row-reflected odd pair is cleared on the other page.
                        KeyHandling.SheetData.EnabledD(kolumna, Abs(KeyHandling.SheetData.EnabledD.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledD(kolumna, Abs(KeyHandling.SheetData.EnabledD.GetLength(1) - 1 - (wiersz - 1)), Abs(1 - kpage)) = False
                        ' The reflected E row is restored on the other page.
                        KeyHandling.SheetData.EnabledE(kolumna, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - (wiersz - 1) / 2), Abs(1 - kpage)) = True
                    End If
                End If
            End If

            ' In this mode level 6 groups columns of EnabledB into EnabledD. B columns 2k and 2k+1
            ' become D column k on the same row. The OrientationMode 2 branch for level 6 groups
            ' rows instead and also resets PlacementsD.
            If szereg = 6 Then
                ' An even kolumna pairs with kolumna+1. For example, kolumna 4 clears B columns 4
                ' and 5 and restores D column 2.
                If kolumna Mod 2 = 0 Then
                    KeyHandling.SheetData.EnabledB(kolumna, wiersz, kpage) = False
                    KeyHandling.SheetData.EnabledB(kolumna + 1, wiersz, kpage) = False
                    ' The division is exact for an even kolumna.
                    KeyHandling.SheetData.EnabledD(kolumna / 2, wiersz, kpage) = True
                    ' Usunięcie podziału powstałego przy sumowaniu gazet
                    If KeyHandling.SheetData.FlipSecondHalfRows Then
                        ' With 6 B columns and kolumna 2, the reflected pair is columns 3 and 2.
                        KeyHandling.SheetData.EnabledB(Abs(KeyHandling.SheetData.EnabledB.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                        KeyHandling.SheetData.EnabledB(Abs(KeyHandling.SheetData.EnabledB.GetLength(0) - 1 - (kolumna + 1)), wiersz, kpage) = False
                        ' With 3 D columns and kolumna 2, the restored column is 3-1-1 = 1, the
                        ' parent of B columns 2 and 3.
                        KeyHandling.SheetData.EnabledD(Abs(KeyHandling.SheetData.EnabledD.GetLength(0) - 1 - kolumna / 2), wiersz, kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu półek
                    If KeyHandling.SheetData.FlipSecondHalfColumns Then
                        ' The row is reflected for both columns of the pair. B and D must have
                        ' equal row counts for the D write below to hit the same row.
                        KeyHandling.SheetData.EnabledB(kolumna, Abs(KeyHandling.SheetData.EnabledB.GetLength(1) - 1 - wiersz), kpage) = False
                        KeyHandling.SheetData.EnabledB(kolumna + 1, Abs(KeyHandling.SheetData.EnabledB.GetLength(1) - 1 - wiersz), kpage) = False
                        ' D column kolumna/2 is restored on the reflected row.
                        KeyHandling.SheetData.EnabledD(kolumna / 2, Abs(KeyHandling.SheetData.EnabledD.GetLength(1) - 1 - wiersz), kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.DoubleSided Then
                        ' The column-reflected pair is cleared on the other page.
                        KeyHandling.SheetData.EnabledB(Abs(KeyHandling.SheetData.EnabledB.GetLength(0) - 1 - kolumna), wiersz, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledB(Abs(KeyHandling.SheetData.EnabledB.GetLength(0) - 1 - (kolumna + 1)), wiersz, Abs(1 - kpage)) = False
                        ' The reflected D column is restored on page Abs(1-kpage).
                        KeyHandling.SheetData.EnabledD(Abs(KeyHandling.SheetData.EnabledD.GetLength(0) - 1 - kolumna / 2), wiersz, Abs(1 - kpage)) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.Mirrored Then
                        ' The row-reflected pair is cleared on the other page.
                        KeyHandling.SheetData.EnabledB(kolumna, Abs(KeyHandling.SheetData.EnabledB.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledB(kolumna + 1, Abs(KeyHandling.SheetData.EnabledB.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        ' The D cell is restored on the reflected row of the other page.
                        KeyHandling.SheetData.EnabledD(kolumna / 2, Abs(KeyHandling.SheetData.EnabledD.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = True
                    End If
                End If
                ' An odd kolumna pairs with kolumna-1. For example, kolumna 5 clears B columns 5
                ' and 4 and restores D column 2.
                If kolumna Mod 2 = 1 Then
                    KeyHandling.SheetData.EnabledB(kolumna, wiersz, kpage) = False
                    KeyHandling.SheetData.EnabledB(kolumna - 1, wiersz, kpage) = False
                    ' (kolumna-1)/2 is exact for an odd kolumna.
                    KeyHandling.SheetData.EnabledD((kolumna - 1) / 2, wiersz, kpage) = True
                    ' Usunięcie podziału powstałego przy sumowaniu gazet
                    If KeyHandling.SheetData.FlipSecondHalfRows Then
                        ' With 6 B columns and kolumna 5, the reflected pair is columns 0 and 1.
                        KeyHandling.SheetData.EnabledB(Abs(KeyHandling.SheetData.EnabledB.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                        KeyHandling.SheetData.EnabledB(Abs(KeyHandling.SheetData.EnabledB.GetLength(0) - 1 - (kolumna - 1)), wiersz, kpage) = False
                        ' With 3 D columns, (5-1)/2 = 2 reflects to 3-1-2 = 0.
                        KeyHandling.SheetData.EnabledD(Abs(KeyHandling.SheetData.EnabledD.GetLength(0) - 1 - (kolumna - 1) / 2), wiersz, kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu półek
                    If KeyHandling.SheetData.FlipSecondHalfColumns Then
                        ' The row is reflected for the odd-column pair on the same page.
                        KeyHandling.SheetData.EnabledB(kolumna, Abs(KeyHandling.SheetData.EnabledB.GetLength(1) - 1 - wiersz), kpage) = False
                        KeyHandling.SheetData.EnabledB(kolumna - 1, Abs(KeyHandling.SheetData.EnabledB.GetLength(1) - 1 - wiersz), kpage) = False
                        ' The parent column is restored on the reflected row.
                        KeyHandling.SheetData.EnabledD((kolumna - 1) / 2, Abs(KeyHandling.SheetData.EnabledD.GetLength(1) - 1 - wiersz), kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.DoubleSided Then
                        ' The column-reflected odd pair is cleared on the other page.
                        KeyHandling.SheetData.EnabledB(Abs(KeyHandling.SheetData.EnabledB.GetLength(0) - 1 - kolumna), wiersz, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledB(Abs(KeyHandling.SheetData.EnabledB.GetLength(0) - 1 - (kolumna - 1)), wiersz, Abs(1 - kpage)) = False
                        ' The reflected parent column is restored on the other page.
                        KeyHandling.SheetData.EnabledD(Abs(KeyHandling.SheetData.EnabledD.GetLength(0) - 1 - (kolumna - 1) / 2), wiersz, Abs(1 - kpage)) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.Mirrored Then
                        ' The row-reflected odd pair is cleared on the other page.
                        KeyHandling.SheetData.EnabledB(kolumna, Abs(KeyHandling.SheetData.EnabledB.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledB(kolumna - 1, Abs(KeyHandling.SheetData.EnabledB.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        ' The D cell is restored on the reflected row of page Abs(1-kpage).
                        KeyHandling.SheetData.EnabledD((kolumna - 1) / 2, Abs(KeyHandling.SheetData.EnabledD.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = True
                    End If
                End If
            End If

            ' Level 7 is the finest pairing in the chain. EnabledA rows pair into EnabledB row
            ' wiersz/2 in the same column, with no placement reset.
            If szereg = 7 Then
                ' An even wiersz pairs with wiersz+1. For example, wiersz 0 clears A rows 0 and 1
                ' and restores B row 0.
                If wiersz Mod 2 = 0 Then
                    KeyHandling.SheetData.EnabledA(kolumna, wiersz, kpage) = False
                    KeyHandling.SheetData.EnabledA(kolumna, wiersz + 1, kpage) = False
                    ' wiersz / 2 is exact for an even row.
                    KeyHandling.SheetData.EnabledB(kolumna, wiersz / 2, kpage) = True
                    ' Usunięcie podziału powstałego przy sumowaniu gazet
                    If KeyHandling.SheetData.FlipSecondHalfRows Then
                        ' A and B columns are reflected against their own widths, so the arrays
                        ' need the same column count for the reflected cells to line up.
                        KeyHandling.SheetData.EnabledA(Abs(KeyHandling.SheetData.EnabledA.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                        KeyHandling.SheetData.EnabledA(Abs(KeyHandling.SheetData.EnabledA.GetLength(0) - 1 - kolumna), wiersz + 1, kpage) = False
                        ' B row wiersz/2 is restored in the reflected column.
                        KeyHandling.SheetData.EnabledB(Abs(KeyHandling.SheetData.EnabledB.GetLength(0) - 1 - kolumna), wiersz / 2, kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu półek
                    If KeyHandling.SheetData.FlipSecondHalfColumns Then
                        ' Row reflection of the A pair. With 4 A rows and wiersz 2, the pair
                        ' becomes rows 1 and 0.
                        KeyHandling.SheetData.EnabledA(kolumna, Abs(KeyHandling.SheetData.EnabledA.GetLength(1) - 1 - wiersz), kpage) = False
                        KeyHandling.SheetData.EnabledA(kolumna, Abs(KeyHandling.SheetData.EnabledA.GetLength(1) - 1 - (wiersz + 1)), kpage) = False
                        ' With 2 B rows and wiersz 2, the restored row is 2-1-1 = 0.
                        KeyHandling.SheetData.EnabledB(kolumna, Abs(KeyHandling.SheetData.EnabledB.GetLength(1) - 1 - wiersz / 2), kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.DoubleSided Then
                        ' The column-reflected pair is cleared on the other page.
                        KeyHandling.SheetData.EnabledA(Abs(KeyHandling.SheetData.EnabledA.GetLength(0) - 1 - kolumna), wiersz, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledA(Abs(KeyHandling.SheetData.EnabledA.GetLength(0) - 1 - kolumna), wiersz + 1, Abs(1 - kpage)) = False
                        ' The reflected B column is restored on page Abs(1-kpage).
                        KeyHandling.SheetData.EnabledB(Abs(KeyHandling.SheetData.EnabledB.GetLength(0) - 1 - kolumna), wiersz / 2, Abs(1 - kpage)) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.Mirrored Then
                        ' The row-reflected pair is cleared on the other page.
                        KeyHandling.SheetData.EnabledA(kolumna, Abs(KeyHandling.SheetData.EnabledA.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledA(kolumna, Abs(KeyHandling.SheetData.EnabledA.GetLength(1) - 1 - (wiersz + 1)), Abs(1 - kpage)) = False
                        ' The reflected B row is restored on the other page.
                        KeyHandling.SheetData.EnabledB(kolumna, Abs(KeyHandling.SheetData.EnabledB.GetLength(1) - 1 - wiersz / 2), Abs(1 - kpage)) = True
                    End If
                End If
                ' An odd wiersz pairs with wiersz-1. For example, wiersz 1 clears A rows 0 and 1
                ' and restores B row 0.
                If wiersz Mod 2 = 1 Then
                    KeyHandling.SheetData.EnabledA(kolumna, wiersz, kpage) = False
                    KeyHandling.SheetData.EnabledA(kolumna, wiersz - 1, kpage) = False
                    ' Subtracting 1 first keeps the parent index a whole number.
                    KeyHandling.SheetData.EnabledB(kolumna, (wiersz - 1) / 2, kpage) = True
                    ' Usunięcie podziału powstałego przy sumowaniu gazet
                    If KeyHandling.SheetData.FlipSecondHalfRows Then
                        ' Column reflection of the odd-row pair on the same page.
                        KeyHandling.SheetData.EnabledA(Abs(KeyHandling.SheetData.EnabledA.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                        KeyHandling.SheetData.EnabledA(Abs(KeyHandling.SheetData.EnabledA.GetLength(0) - 1 - kolumna), wiersz - 1, kpage) = False
                        ' The parent row is restored in the reflected column.
                        KeyHandling.SheetData.EnabledB(Abs(KeyHandling.SheetData.EnabledB.GetLength(0) - 1 - kolumna), (wiersz - 1) / 2, kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu półek
                    If KeyHandling.SheetData.FlipSecondHalfColumns Then
                        ' With 4 A rows and wiersz 1, the reflected pair is rows 2 and 3.
                        KeyHandling.SheetData.EnabledA(kolumna, Abs(KeyHandling.SheetData.EnabledA.GetLength(1) - 1 - wiersz), kpage) = False
                        KeyHandling.SheetData.EnabledA(kolumna, Abs(KeyHandling.SheetData.EnabledA.GetLength(1) - 1 - (wiersz - 1)), kpage) = False
                        ' With 2 B rows, (1-1)/2 = 0 reflects to 1, the parent of A rows 2 and 3.
                        KeyHandling.SheetData.EnabledB(kolumna, Abs(KeyHandling.SheetData.EnabledB.GetLength(1) - 1 - (wiersz - 1) / 2), kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.DoubleSided Then
                        ' The column-reflected odd pair is cleared on the other page.
                        KeyHandling.SheetData.EnabledA(Abs(KeyHandling.SheetData.EnabledA.GetLength(0) - 1 - kolumna), wiersz, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledA(Abs(KeyHandling.SheetData.EnabledA.GetLength(0) - 1 - kolumna), wiersz - 1, Abs(1 - kpage)) = False
                        ' The reflected parent is restored on page Abs(1-kpage).
                        KeyHandling.SheetData.EnabledB(Abs(KeyHandling.SheetData.EnabledB.GetLength(0) - 1 - kolumna), (wiersz - 1) / 2, Abs(1 - kpage)) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.Mirrored Then
                        ' The row-reflected odd pair is cleared on the other page.
                        KeyHandling.SheetData.EnabledA(kolumna, Abs(KeyHandling.SheetData.EnabledA.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledA(kolumna, Abs(KeyHandling.SheetData.EnabledA.GetLength(1) - 1 - (wiersz - 1)), Abs(1 - kpage)) = False
                        ' The reflected B row is restored on the other page.
                        KeyHandling.SheetData.EnabledB(kolumna, Abs(KeyHandling.SheetData.EnabledB.GetLength(1) - 1 - (wiersz - 1) / 2), Abs(1 - kpage)) = True
                    End If
                End If
            End If

            ' Level 8 groups three EnabledC rows into one EnabledE row. Only rows 0 to 5 are
            ' matched by the tests below, so a wiersz of 6 or more, or a negative one, changes
            ' nothing.
            If szereg = 8 Then
                ' Rows 0 and 3 start their triple. For example, wiersz 3 clears C rows 3, 4 and 5
                ' and restores E row 1.
                If wiersz = 0 Or wiersz = 3 Then
                    ' All three rows of the triple are cleared, so no C cell under the restored E
                    ' cell stays active.
                    KeyHandling.SheetData.EnabledC(kolumna, wiersz, kpage) = False
                    KeyHandling.SheetData.EnabledC(kolumna, wiersz + 1, kpage) = False
                    KeyHandling.SheetData.EnabledC(kolumna, wiersz + 2, kpage) = False
                    ' wiersz / 3 gives exactly 0 or 1 for the two matched rows.
                    KeyHandling.SheetData.EnabledE(kolumna, wiersz / 3, kpage) = True
                    ' Usunięcie podziału powstałego przy sumowaniu gazet
                    If KeyHandling.SheetData.FlipSecondHalfRows Then
                        ' Each row of the triple is cleared in the column reflected across
                        ' EnabledC's width.
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - kolumna), wiersz + 1, kpage) = False
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - kolumna), wiersz + 2, kpage) = False
                        ' The E cell is restored in the column reflected against EnabledE's width,
                        ' which must equal C's width to line up.
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - kolumna), wiersz / 3, kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu półek
                    If KeyHandling.SheetData.FlipSecondHalfColumns Then
                        ' Each of the three rows is reflected. With 6 C rows and wiersz 3, rows 2,
                        ' 1 and 0 are cleared, which is again a whole triple.
                        KeyHandling.SheetData.EnabledC(kolumna, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - wiersz), kpage) = False
                        KeyHandling.SheetData.EnabledC(kolumna, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - (wiersz + 1)), kpage) = False
                        KeyHandling.SheetData.EnabledC(kolumna, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - (wiersz + 2)), kpage) = False
                        ' With 2 E rows and wiersz 3, the restored row is 2-1-1 = 0, the parent of
                        ' C rows 0 to 2.
                        KeyHandling.SheetData.EnabledE(kolumna, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - wiersz / 3), kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.DoubleSided Then
                        ' The column-reflected triple is cleared on the other page.
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - kolumna), wiersz, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - kolumna), wiersz + 1, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - kolumna), wiersz + 2, Abs(1 - kpage)) = False
                        ' The reflected E column is restored on page Abs(1-kpage).
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - kolumna), wiersz / 3, Abs(1 - kpage)) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.Mirrored Then
                        ' The row-reflected triple is cleared on the other page.
                        KeyHandling.SheetData.EnabledC(kolumna, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledC(kolumna, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - (wiersz + 1)), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledC(kolumna, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - (wiersz + 2)), Abs(1 - kpage)) = False
                        ' The reflected E row is restored on the other page.
                        KeyHandling.SheetData.EnabledE(kolumna, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - wiersz / 3), Abs(1 - kpage)) = True
                    End If
                End If
                ' Rows 1 and 4 are the middle of their triple, which spans wiersz-1 to wiersz+1.
                ' For example, wiersz 1 clears C rows 0, 1 and 2 and restores E row 0.
                If wiersz = 1 Or wiersz = 4 Then
                    KeyHandling.SheetData.EnabledC(kolumna, wiersz - 1, kpage) = False
                    KeyHandling.SheetData.EnabledC(kolumna, wiersz, kpage) = False
                    KeyHandling.SheetData.EnabledC(kolumna, wiersz + 1, kpage) = False
                    ' (wiersz-1)/3 gives exactly 0 or 1 for rows 1 and 4.
                    KeyHandling.SheetData.EnabledE(kolumna, (wiersz - 1) / 3, kpage) = True
                    ' Usunięcie podziału powstałego przy sumowaniu gazet
                    If KeyHandling.SheetData.FlipSecondHalfRows Then
                        ' The middle-row triple is cleared in the reflected column on the same
                        ' page.
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - kolumna), wiersz - 1, kpage) = False
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - kolumna), wiersz + 1, kpage) = False
                        ' The parent is restored in the reflected E column.
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - kolumna), (wiersz - 1) / 3, kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu półek
                    If KeyHandling.SheetData.FlipSecondHalfColumns Then
                        ' With 6 C rows and wiersz 4, the reflected rows are 2, 1 and 0.
                        KeyHandling.SheetData.EnabledC(kolumna, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - (wiersz - 1)), kpage) = False
                        KeyHandling.SheetData.EnabledC(kolumna, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - wiersz), kpage) = False
                        KeyHandling.SheetData.EnabledC(kolumna, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - (wiersz + 1)), kpage) = False
                        ' With 2 E rows, (4-1)/3 = 1 reflects to 0.
                        KeyHandling.SheetData.EnabledE(kolumna, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - (wiersz - 1) / 3), kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.DoubleSided Then
                        ' The column-reflected middle-row triple is cleared on the other page.
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - kolumna), wiersz - 1, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - kolumna), wiersz, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - kolumna), wiersz + 1, Abs(1 - kpage)) = False
                        ' The reflected parent is restored on page Abs(1-kpage).
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - kolumna), (wiersz - 1) / 3, Abs(1 - kpage)) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.Mirrored Then
                        ' The row-reflected middle-row triple is cleared on the other page.
                        KeyHandling.SheetData.EnabledC(kolumna, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - (wiersz - 1)), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledC(kolumna, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledC(kolumna, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - (wiersz + 1)), Abs(1 - kpage)) = False
                        ' The reflected E row is restored on the other page.
                        KeyHandling.SheetData.EnabledE(kolumna, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - (wiersz - 1) / 3), Abs(1 - kpage)) = True
                    End If
                End If
                ' Rows 2 and 5 end their triple, which spans wiersz-2 to wiersz. For example,
                ' wiersz 5 clears C rows 5, 4 and 3 and restores E row 1.
                If wiersz = 2 Or wiersz = 5 Then
                    KeyHandling.SheetData.EnabledC(kolumna, wiersz, kpage) = False
                    KeyHandling.SheetData.EnabledC(kolumna, wiersz - 1, kpage) = False
                    KeyHandling.SheetData.EnabledC(kolumna, wiersz - 2, kpage) = False
                    ' (wiersz-2)/3 gives exactly 0 or 1 for rows 2 and 5.
                    KeyHandling.SheetData.EnabledE(kolumna, (wiersz - 2) / 3, kpage) = True
                    ' Usunięcie podziału powstałego przy sumowaniu gazet
                    If KeyHandling.SheetData.FlipSecondHalfRows Then
                        ' The last-row triple is cleared in the reflected column on the same page.
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - kolumna), wiersz - 1, kpage) = False
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - kolumna), wiersz - 2, kpage) = False
                        ' The parent is restored in the reflected E column.
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - kolumna), (wiersz - 2) / 3, kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu półek
                    If KeyHandling.SheetData.FlipSecondHalfColumns Then
                        ' With 6 C rows and wiersz 2, the reflected rows are 3, 4 and 5.
                        KeyHandling.SheetData.EnabledC(kolumna, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - wiersz), kpage) = False
                        KeyHandling.SheetData.EnabledC(kolumna, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - (wiersz - 1)), kpage) = False
                        KeyHandling.SheetData.EnabledC(kolumna, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - (wiersz - 2)), kpage) = False
                        ' With 2 E rows, (2-2)/3 = 0 reflects to 1, the parent of C rows 3 to 5.
                        KeyHandling.SheetData.EnabledE(kolumna, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - (wiersz - 2) / 3), kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.DoubleSided Then
                        ' The column-reflected last-row triple is cleared on the other page.
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - kolumna), wiersz, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - kolumna), wiersz - 1, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - kolumna), wiersz - 2, Abs(1 - kpage)) = False
                        ' The reflected parent is restored on page Abs(1-kpage).
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - kolumna), (wiersz - 2) / 3, Abs(1 - kpage)) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.Mirrored Then
                        ' The row-reflected last-row triple is cleared on the other page.
                        KeyHandling.SheetData.EnabledC(kolumna, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledC(kolumna, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - (wiersz - 1)), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledC(kolumna, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - (wiersz - 2)), Abs(1 - kpage)) = False
                        ' The reflected E row is restored on the other page.
                        KeyHandling.SheetData.EnabledE(kolumna, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - (wiersz - 2) / 3), Abs(1 - kpage)) = True
                    End If
                End If
            End If
        End If

        ' Usunięcie podziału powstałego przy sumowaniu arkuszy
        If KeyHandling.SheetData.OrientationMode = 2 Then
            ' With OrientationMode 2, level 4 groups rows of EnabledE into EnabledF rows and
            ' resets PlacementsF, where modes 1 and 3 group columns and reset nothing. Level 3 has
            ' no branch in this mode, so a level 3 call changes nothing.
            If szereg = 4 Then
                ' An even wiersz pairs with wiersz+1. For example, wiersz 2 clears E rows 2 and 3
                ' and restores F row 1 in the same column.
                If wiersz Mod 2 = 0 Then
                    KeyHandling.SheetData.EnabledE(kolumna, wiersz, kpage) = False
                    KeyHandling.SheetData.EnabledE(kolumna, wiersz + 1, kpage) = False
                    ' Only the entry at ActiveSheetIndex is reset. wiersz / 2 is exact for an even
                    ' row.
                    KeyHandling.SheetData.PlacementsF(kolumna, wiersz / 2, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                    ' F row wiersz/2 is switched back on at the same cell whose placement was just
                    ' reset.
                    KeyHandling.SheetData.EnabledF(kolumna, wiersz / 2, kpage) = True
                    ' Usunięcie podziału powstałego przy sumowaniu gazet
                    If KeyHandling.SheetData.FlipSecondHalfRows Then
                        ' The pair is cleared in the column reflected across EnabledE's width.
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - kolumna), wiersz + 1, kpage) = False
                        ' The reflected column for PlacementsF is taken from EnabledF's width, so
                        ' PlacementsF must match EnabledF in its first dimension. E and F need
                        ' equal column counts for this cell to sit above the cleared pair.
                        KeyHandling.SheetData.PlacementsF(Abs(KeyHandling.SheetData.EnabledF.GetLength(0) - 1 - kolumna), wiersz / 2, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                        KeyHandling.SheetData.EnabledF(Abs(KeyHandling.SheetData.EnabledF.GetLength(0) - 1 - kolumna), wiersz / 2, kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu półek
                    If KeyHandling.SheetData.FlipSecondHalfColumns Then
                        ' The pair rows are reflected. With 4 E rows and wiersz 2, rows 1 and 0
                        ' are cleared.
                        KeyHandling.SheetData.EnabledE(kolumna, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - wiersz), kpage) = False
                        KeyHandling.SheetData.EnabledE(kolumna, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - (wiersz + 1)), kpage) = False
                        ' With 2 F rows and wiersz 2, the reset and restored row is 2-1-1 = 0.
                        KeyHandling.SheetData.PlacementsF(kolumna, Abs(KeyHandling.SheetData.EnabledF.GetLength(1) - 1 - wiersz / 2), kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                        KeyHandling.SheetData.EnabledF(kolumna, Abs(KeyHandling.SheetData.EnabledF.GetLength(1) - 1 - wiersz / 2), kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.DoubleSided Then
                        ' The column-reflected pair is cleared on page Abs(1-kpage).
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - kolumna), wiersz, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - kolumna), wiersz + 1, Abs(1 - kpage)) = False
                        ' The placement is reset at the reflected column on the other page.
                        KeyHandling.SheetData.PlacementsF(Abs(KeyHandling.SheetData.EnabledF.GetLength(0) - 1 - kolumna), wiersz / 2, Abs(1 - kpage), App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                        KeyHandling.SheetData.EnabledF(Abs(KeyHandling.SheetData.EnabledF.GetLength(0) - 1 - kolumna), wiersz / 2, Abs(1 - kpage)) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.Mirrored Then
                        ' The row-reflected pair is cleared on the other page.
                        KeyHandling.SheetData.EnabledE(kolumna, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledE(kolumna, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - (wiersz + 1)), Abs(1 - kpage)) = False
                        ' The placement is reset at the reflected F row on the other page.
                        KeyHandling.SheetData.PlacementsF(kolumna, Abs(KeyHandling.SheetData.EnabledF.GetLength(1) - 1 - wiersz / 2), Abs(1 - kpage), App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                        KeyHandling.SheetData.EnabledF(kolumna, Abs(KeyHandling.SheetData.EnabledF.GetLength(1) - 1 - wiersz / 2), Abs(1 - kpage)) = True
                    End If
                End If
                ' An odd wiersz pairs with wiersz-1. For example, wiersz 3 clears E rows 3 and 2
                ' and restores F row 1.
                If wiersz Mod 2 = 1 Then
                    KeyHandling.SheetData.EnabledE(kolumna, wiersz, kpage) = False
                    KeyHandling.SheetData.EnabledE(kolumna, wiersz - 1, kpage) = False
                    ' (wiersz-1)/2 is exact for an odd row, and only the active sheet's entry is
                    ' reset.
                    KeyHandling.SheetData.PlacementsF(kolumna, (wiersz - 1) / 2, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                    KeyHandling.SheetData.EnabledF(kolumna, (wiersz - 1) / 2, kpage) = True
                    ' Usunięcie podziału powstałego przy sumowaniu gazet
                    If KeyHandling.SheetData.FlipSecondHalfRows Then
                        ' Column reflection of the odd-row pair on the same page.
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - kolumna), wiersz - 1, kpage) = False
                        ' The placement is reset in the reflected column, sized by EnabledF's
                        ' width.
                        KeyHandling.SheetData.PlacementsF(Abs(KeyHandling.SheetData.EnabledF.GetLength(0) - 1 - kolumna), (wiersz - 1) / 2, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                        KeyHandling.SheetData.EnabledF(Abs(KeyHandling.SheetData.EnabledF.GetLength(0) - 1 - kolumna), (wiersz - 1) / 2, kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu półek
                    If KeyHandling.SheetData.FlipSecondHalfColumns Then
                        ' With 4 E rows and wiersz 3, the reflected pair is rows 0 and 1.
                        KeyHandling.SheetData.EnabledE(kolumna, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - wiersz), kpage) = False
                        KeyHandling.SheetData.EnabledE(kolumna, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - (wiersz - 1)), kpage) = False
                        ' With 2 F rows, (3-1)/2 = 1 reflects to 0 for both the placement reset
                        ' and the restore below.
                        KeyHandling.SheetData.PlacementsF(kolumna, Abs(KeyHandling.SheetData.EnabledF.GetLength(1) - 1 - (wiersz - 1) / 2), kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                        KeyHandling.SheetData.EnabledF(kolumna, Abs(KeyHandling.SheetData.EnabledF.GetLength(1) - 1 - (wiersz - 1) / 2), kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.DoubleSided Then
                        ' The column-reflected odd pair is cleared on the other page.
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - kolumna), wiersz, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - kolumna), wiersz - 1, Abs(1 - kpage)) = False
                        ' The placement is reset at the reflected column of page Abs(1-kpage).
                        KeyHandling.SheetData.PlacementsF(Abs(KeyHandling.SheetData.EnabledF.GetLength(0) - 1 - kolumna), (wiersz - 1) / 2, Abs(1 - kpage), App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                        KeyHandling.SheetData.EnabledF(Abs(KeyHandling.SheetData.EnabledF.GetLength(0) - 1 - kolumna), (wiersz - 1) / 2, Abs(1 - kpage)) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.Mirrored Then
                        ' The row-reflected odd pair is cleared on the other page.
                        KeyHandling.SheetData.EnabledE(kolumna, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledE(kolumna, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - (wiersz - 1)), Abs(1 - kpage)) = False
                        ' The placement is reset at the reflected F row on the other page.
                        KeyHandling.SheetData.PlacementsF(kolumna, Abs(KeyHandling.SheetData.EnabledF.GetLength(1) - 1 - (wiersz - 1) / 2), Abs(1 - kpage), App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                        KeyHandling.SheetData.EnabledF(kolumna, Abs(KeyHandling.SheetData.EnabledF.GetLength(1) - 1 - (wiersz - 1) / 2), Abs(1 - kpage)) = True
                    End If
                End If
            End If

            ' In this mode level 5 groups EnabledD columns into EnabledE columns on the same row.
            ' This is the other orientation from its mode 1 and 3 branch, and no placement is
            ' reset.
            If szereg = 5 Then
                ' An even kolumna pairs with kolumna+1. For example, kolumna 0 clears D columns 0
                ' and 1 and restores E column 0.
                If kolumna Mod 2 = 0 Then
                    KeyHandling.SheetData.EnabledD(kolumna, wiersz, kpage) = False
                    KeyHandling.SheetData.EnabledD(kolumna + 1, wiersz, kpage) = False
                    ' kolumna / 2 is exact for an even column.
                    KeyHandling.SheetData.EnabledE(kolumna / 2, wiersz, kpage) = True
                    ' Usunięcie podziału powstałego przy sumowaniu gazet
                    If KeyHandling.SheetData.FlipSecondHalfRows Then
                        ' With 4 D columns and kolumna 0, the reflected pair is columns 3 and 2.
                        KeyHandling.SheetData.EnabledD(Abs(KeyHandling.SheetData.EnabledD.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                        KeyHandling.SheetData.EnabledD(Abs(KeyHandling.SheetData.EnabledD.GetLength(0) - 1 - (kolumna + 1)), wiersz, kpage) = False
                        ' With 2 E columns, 2-1-0 = 1 is restored, the parent of D columns 2 and
                        ' 3.
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - kolumna / 2), wiersz, kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu półek
                    If KeyHandling.SheetData.FlipSecondHalfColumns Then
                        ' The row is reflected for both columns. D and E must have equal row
                        ' counts for the E write to hit the same row.
                        KeyHandling.SheetData.EnabledD(kolumna, Abs(KeyHandling.SheetData.EnabledD.GetLength(1) - 1 - wiersz), kpage) = False
                        KeyHandling.SheetData.EnabledD(kolumna + 1, Abs(KeyHandling.SheetData.EnabledD.GetLength(1) - 1 - wiersz), kpage) = False
                        ' E column kolumna/2 is restored on the reflected row.
                        KeyHandling.SheetData.EnabledE(kolumna / 2, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - wiersz), kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.DoubleSided Then
                        ' The column-reflected pair is cleared on the other page.
                        KeyHandling.SheetData.EnabledD(Abs(KeyHandling.SheetData.EnabledD.GetLength(0) - 1 - kolumna), wiersz, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledD(Abs(KeyHandling.SheetData.EnabledD.GetLength(0) - 1 - (kolumna + 1)), wiersz, Abs(1 - kpage)) = False
                        ' The reflected E column is restored on page Abs(1-kpage).
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - kolumna / 2), wiersz, Abs(1 - kpage)) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.Mirrored Then
                        ' The row-reflected pair is cleared on the other page.
                        KeyHandling.SheetData.EnabledD(kolumna, Abs(KeyHandling.SheetData.EnabledD.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledD(kolumna + 1, Abs(KeyHandling.SheetData.EnabledD.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        ' The E cell is restored on the reflected row of the other page.
                        KeyHandling.SheetData.EnabledE(kolumna / 2, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = True
                    End If
                End If
                ' An odd kolumna pairs with kolumna-1. For example, kolumna 3 clears D columns 3
                ' and 2 and restores E column 1.
                If kolumna Mod 2 = 1 Then
                    KeyHandling.SheetData.EnabledD(kolumna, wiersz, kpage) = False
                    KeyHandling.SheetData.EnabledD(kolumna - 1, wiersz, kpage) = False
                    ' (kolumna-1)/2 is exact for an odd column.
                    KeyHandling.SheetData.EnabledE((kolumna - 1) / 2, wiersz, kpage) = True
                    ' Usunięcie podziału powstałego przy sumowaniu gazet
                    If KeyHandling.SheetData.FlipSecondHalfRows Then
                        ' With 4 D columns and kolumna 3, the reflected pair is columns 0 and 1.
                        KeyHandling.SheetData.EnabledD(Abs(KeyHandling.SheetData.EnabledD.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                        KeyHandling.SheetData.EnabledD(Abs(KeyHandling.SheetData.EnabledD.GetLength(0) - 1 - (kolumna - 1)), wiersz, kpage) = False
                        ' With 2 E columns, (3-1)/2 = 1 reflects to 0.
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - (kolumna - 1) / 2), wiersz, kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu półek
                    If KeyHandling.SheetData.FlipSecondHalfColumns Then
                        ' The row is reflected for the odd-column pair.
                        KeyHandling.SheetData.EnabledD(kolumna, Abs(KeyHandling.SheetData.EnabledD.GetLength(1) - 1 - wiersz), kpage) = False
                        KeyHandling.SheetData.EnabledD(kolumna - 1, Abs(KeyHandling.SheetData.EnabledD.GetLength(1) - 1 - wiersz), kpage) = False
                        ' The parent column is restored on the reflected row.
                        KeyHandling.SheetData.EnabledE((kolumna - 1) / 2, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - wiersz), kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.DoubleSided Then
                        ' The column-reflected odd pair is cleared on the other page.
                        KeyHandling.SheetData.EnabledD(Abs(KeyHandling.SheetData.EnabledD.GetLength(0) - 1 - kolumna), wiersz, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledD(Abs(KeyHandling.SheetData.EnabledD.GetLength(0) - 1 - (kolumna - 1)), wiersz, Abs(1 - kpage)) = False
                        ' The reflected parent is restored on page Abs(1-kpage).
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - (kolumna - 1) / 2), wiersz, Abs(1 - kpage)) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.Mirrored Then
                        ' The row-reflected odd pair is cleared on the other page.
                        KeyHandling.SheetData.EnabledD(kolumna, Abs(KeyHandling.SheetData.EnabledD.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledD(kolumna - 1, Abs(KeyHandling.SheetData.EnabledD.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        ' The E cell is restored on the reflected row of the other page.
                        KeyHandling.SheetData.EnabledE((kolumna - 1) / 2, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = True
                    End If
                End If
            End If

            ' In this mode level 6 groups EnabledB rows into EnabledD rows and also resets
            ' PlacementsD for the active sheet.
            If szereg = 6 Then
                ' An even wiersz pairs with wiersz+1. For example, wiersz 4 clears B rows 4 and 5
                ' and restores D row 2.
                If wiersz Mod 2 = 0 Then
                    KeyHandling.SheetData.EnabledB(kolumna, wiersz, kpage) = False
                    KeyHandling.SheetData.EnabledB(kolumna, wiersz + 1, kpage) = False
                    ' wiersz / 2 is exact for an even row, and only the ActiveSheetIndex entry is
                    ' reset.
                    KeyHandling.SheetData.PlacementsD(kolumna, wiersz / 2, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                    ' D row wiersz/2 is switched back on at the cell whose placement was just
                    ' reset.
                    KeyHandling.SheetData.EnabledD(kolumna, wiersz / 2, kpage) = True
                    ' Usunięcie podziału powstałego przy sumowaniu gazet
                    If KeyHandling.SheetData.FlipSecondHalfRows Then
                        ' The pair is cleared in the column reflected across EnabledB's width.
                        KeyHandling.SheetData.EnabledB(Abs(KeyHandling.SheetData.EnabledB.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                        KeyHandling.SheetData.EnabledB(Abs(KeyHandling.SheetData.EnabledB.GetLength(0) - 1 - kolumna), wiersz + 1, kpage) = False
                        ' The reflected column for PlacementsD is taken from EnabledD's width, so
                        ' the two arrays must share their first dimension.
                        KeyHandling.SheetData.PlacementsD(Abs(KeyHandling.SheetData.EnabledD.GetLength(0) - 1 - kolumna), wiersz / 2, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                        KeyHandling.SheetData.EnabledD(Abs(KeyHandling.SheetData.EnabledD.GetLength(0) - 1 - kolumna), wiersz / 2, kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu półek
                    If KeyHandling.SheetData.FlipSecondHalfColumns Then
                        ' The pair rows are reflected. With 6 B rows and wiersz 4, rows 1 and 0
                        ' are cleared.
                        KeyHandling.SheetData.EnabledB(kolumna, Abs(KeyHandling.SheetData.EnabledB.GetLength(1) - 1 - wiersz), kpage) = False
                        KeyHandling.SheetData.EnabledB(kolumna, Abs(KeyHandling.SheetData.EnabledB.GetLength(1) - 1 - (wiersz + 1)), kpage) = False
                        ' With 3 D rows and wiersz 4, 3-1-2 = 0 is reset and restored, the parent
                        ' of B rows 0 and 1.
                        KeyHandling.SheetData.PlacementsD(kolumna, Abs(KeyHandling.SheetData.EnabledD.GetLength(1) - 1 - wiersz / 2), kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                        KeyHandling.SheetData.EnabledD(kolumna, Abs(KeyHandling.SheetData.EnabledD.GetLength(1) - 1 - wiersz / 2), kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.DoubleSided Then
                        ' The column-reflected pair is cleared on page Abs(1-kpage).
                        KeyHandling.SheetData.EnabledB(Abs(KeyHandling.SheetData.EnabledB.GetLength(0) - 1 - kolumna), wiersz, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledB(Abs(KeyHandling.SheetData.EnabledB.GetLength(0) - 1 - kolumna), wiersz + 1, Abs(1 - kpage)) = False
                        ' The placement is reset at the reflected column on the other page.
                        KeyHandling.SheetData.PlacementsD(Abs(KeyHandling.SheetData.EnabledD.GetLength(0) - 1 - kolumna), wiersz / 2, Abs(1 - kpage), App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                        KeyHandling.SheetData.EnabledD(Abs(KeyHandling.SheetData.EnabledD.GetLength(0) - 1 - kolumna), wiersz / 2, Abs(1 - kpage)) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.Mirrored Then
                        ' The row-reflected pair is cleared on the other page.
                        KeyHandling.SheetData.EnabledB(kolumna, Abs(KeyHandling.SheetData.EnabledB.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledB(kolumna, Abs(KeyHandling.SheetData.EnabledB.GetLength(1) - 1 - (wiersz + 1)), Abs(1 - kpage)) = False
                        ' The placement is reset at the reflected D row on the other page.
                        KeyHandling.SheetData.PlacementsD(kolumna, Abs(KeyHandling.SheetData.EnabledD.GetLength(1) - 1 - wiersz / 2), Abs(1 - kpage), App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                        KeyHandling.SheetData.EnabledD(kolumna, Abs(KeyHandling.SheetData.EnabledD.GetLength(1) - 1 - wiersz / 2), Abs(1 - kpage)) = True
                    End If
                End If
                ' An odd wiersz pairs with wiersz-1. For example, wiersz 1 clears B rows 1 and 0
                ' and restores D row 0.
                If wiersz Mod 2 = 1 Then
                    KeyHandling.SheetData.EnabledB(kolumna, wiersz, kpage) = False
                    KeyHandling.SheetData.EnabledB(kolumna, wiersz - 1, kpage) = False
                    ' Subtracting 1 first keeps the D row exact.
                    KeyHandling.SheetData.PlacementsD(kolumna, (wiersz - 1) / 2, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                    KeyHandling.SheetData.EnabledD(kolumna, (wiersz - 1) / 2, kpage) = True
                    ' Usunięcie podziału powstałego przy sumowaniu gazet
                    If KeyHandling.SheetData.FlipSecondHalfRows Then
                        ' Column reflection of the odd-row pair on the same page.
                        KeyHandling.SheetData.EnabledB(Abs(KeyHandling.SheetData.EnabledB.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                        KeyHandling.SheetData.EnabledB(Abs(KeyHandling.SheetData.EnabledB.GetLength(0) - 1 - kolumna), wiersz - 1, kpage) = False
                        ' The placement is reset in the column reflected against EnabledD's width.
                        KeyHandling.SheetData.PlacementsD(Abs(KeyHandling.SheetData.EnabledD.GetLength(0) - 1 - kolumna), (wiersz - 1) / 2, kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                        KeyHandling.SheetData.EnabledD(Abs(KeyHandling.SheetData.EnabledD.GetLength(0) - 1 - kolumna), (wiersz - 1) / 2, kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu półek
                    If KeyHandling.SheetData.FlipSecondHalfColumns Then
                        ' With 6 B rows and wiersz 1, the reflected pair is rows 4 and 5.
                        KeyHandling.SheetData.EnabledB(kolumna, Abs(KeyHandling.SheetData.EnabledB.GetLength(1) - 1 - wiersz), kpage) = False
                        KeyHandling.SheetData.EnabledB(kolumna, Abs(KeyHandling.SheetData.EnabledB.GetLength(1) - 1 - (wiersz - 1)), kpage) = False
                        ' With 3 D rows, (1-1)/2 = 0 reflects to 2, the parent of B rows 4 and 5.
                        KeyHandling.SheetData.PlacementsD(kolumna, Abs(KeyHandling.SheetData.EnabledD.GetLength(1) - 1 - (wiersz - 1) / 2), kpage, App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                        KeyHandling.SheetData.EnabledD(kolumna, Abs(KeyHandling.SheetData.EnabledD.GetLength(1) - 1 - (wiersz - 1) / 2), kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.DoubleSided Then
                        ' The column-reflected odd pair is cleared on the other page.
                        KeyHandling.SheetData.EnabledB(Abs(KeyHandling.SheetData.EnabledB.GetLength(0) - 1 - kolumna), wiersz, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledB(Abs(KeyHandling.SheetData.EnabledB.GetLength(0) - 1 - kolumna), wiersz - 1, Abs(1 - kpage)) = False
                        ' The placement is reset at the reflected column of page Abs(1-kpage).
                        KeyHandling.SheetData.PlacementsD(Abs(KeyHandling.SheetData.EnabledD.GetLength(0) - 1 - kolumna), (wiersz - 1) / 2, Abs(1 - kpage), App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                        KeyHandling.SheetData.EnabledD(Abs(KeyHandling.SheetData.EnabledD.GetLength(0) - 1 - kolumna), (wiersz - 1) / 2, Abs(1 - kpage)) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.Mirrored Then
                        ' The row-reflected odd pair is cleared on the other page.
                        KeyHandling.SheetData.EnabledB(kolumna, Abs(KeyHandling.SheetData.EnabledB.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledB(kolumna, Abs(KeyHandling.SheetData.EnabledB.GetLength(1) - 1 - (wiersz - 1)), Abs(1 - kpage)) = False
                        ' The placement is reset at the reflected D row on the other page.
                        KeyHandling.SheetData.PlacementsD(kolumna, Abs(KeyHandling.SheetData.EnabledD.GetLength(1) - 1 - (wiersz - 1) / 2), Abs(1 - kpage), App.Geometry.ImpositionState.ActiveSheetIndex) = 0
                        KeyHandling.SheetData.EnabledD(kolumna, Abs(KeyHandling.SheetData.EnabledD.GetLength(1) - 1 - (wiersz - 1) / 2), Abs(1 - kpage)) = True
                    End If
                End If
            End If

            ' In this mode level 7 groups EnabledA columns into EnabledB columns on the same row,
            ' with no placement reset.
            If szereg = 7 Then
                ' An even kolumna pairs with kolumna+1. For example, kolumna 2 clears A columns 2
                ' and 3 and restores B column 1.
                If kolumna Mod 2 = 0 Then
                    KeyHandling.SheetData.EnabledA(kolumna, wiersz, kpage) = False
                    KeyHandling.SheetData.EnabledA(kolumna + 1, wiersz, kpage) = False
                    ' kolumna / 2 is exact for an even column.
                    KeyHandling.SheetData.EnabledB(kolumna / 2, wiersz, kpage) = True
                    ' Usunięcie podziału powstałego przy sumowaniu gazet
                    If KeyHandling.SheetData.FlipSecondHalfRows Then
                        ' With 4 A columns and kolumna 2, the reflected pair is columns 1 and 0.
                        KeyHandling.SheetData.EnabledA(Abs(KeyHandling.SheetData.EnabledA.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                        KeyHandling.SheetData.EnabledA(Abs(KeyHandling.SheetData.EnabledA.GetLength(0) - 1 - (kolumna + 1)), wiersz, kpage) = False
                        ' With 2 B columns, 2-1-1 = 0 is restored, the parent of A columns 0 and
                        ' 1.
                        KeyHandling.SheetData.EnabledB(Abs(KeyHandling.SheetData.EnabledB.GetLength(0) - 1 - kolumna / 2), wiersz, kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu półek
                    If KeyHandling.SheetData.FlipSecondHalfColumns Then
                        ' The row is reflected for both columns. A and B need equal row counts for
                        ' the reflected B row to match.
                        KeyHandling.SheetData.EnabledA(kolumna, Abs(KeyHandling.SheetData.EnabledA.GetLength(1) - 1 - wiersz), kpage) = False
                        KeyHandling.SheetData.EnabledA(kolumna + 1, Abs(KeyHandling.SheetData.EnabledA.GetLength(1) - 1 - wiersz), kpage) = False
                        ' B column kolumna/2 is restored on the reflected row.
                        KeyHandling.SheetData.EnabledB(kolumna / 2, Abs(KeyHandling.SheetData.EnabledB.GetLength(1) - 1 - wiersz), kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.DoubleSided Then
                        ' The column-reflected pair is cleared on the other page.
                        KeyHandling.SheetData.EnabledA(Abs(KeyHandling.SheetData.EnabledA.GetLength(0) - 1 - kolumna), wiersz, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledA(Abs(KeyHandling.SheetData.EnabledA.GetLength(0) - 1 - (kolumna + 1)), wiersz, Abs(1 - kpage)) = False
                        ' The reflected B column is restored on page Abs(1-kpage).
                        KeyHandling.SheetData.EnabledB(Abs(KeyHandling.SheetData.EnabledB.GetLength(0) - 1 - kolumna / 2), wiersz, Abs(1 - kpage)) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.Mirrored Then
                        ' The row-reflected pair is cleared on the other page.
                        KeyHandling.SheetData.EnabledA(kolumna, Abs(KeyHandling.SheetData.EnabledA.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledA(kolumna + 1, Abs(KeyHandling.SheetData.EnabledA.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        ' The B cell is restored on the reflected row of the other page.
                        KeyHandling.SheetData.EnabledB(kolumna / 2, Abs(KeyHandling.SheetData.EnabledB.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = True
                    End If
                End If
                ' An odd kolumna pairs with kolumna-1. For example, kolumna 1 clears A columns 1
                ' and 0 and restores B column 0.
                If kolumna Mod 2 = 1 Then
                    KeyHandling.SheetData.EnabledA(kolumna, wiersz, kpage) = False
                    KeyHandling.SheetData.EnabledA(kolumna - 1, wiersz, kpage) = False
                    ' (kolumna-1)/2 is exact for an odd column.
                    KeyHandling.SheetData.EnabledB((kolumna - 1) / 2, wiersz, kpage) = True
                    ' Usunięcie podziału powstałego przy sumowaniu gazet
                    If KeyHandling.SheetData.FlipSecondHalfRows Then
                        ' With 4 A columns and kolumna 1, the reflected pair is columns 2 and 3.
                        KeyHandling.SheetData.EnabledA(Abs(KeyHandling.SheetData.EnabledA.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                        KeyHandling.SheetData.EnabledA(Abs(KeyHandling.SheetData.EnabledA.GetLength(0) - 1 - (kolumna - 1)), wiersz, kpage) = False
                        ' With 2 B columns, (1-1)/2 = 0 reflects to 1.
                        KeyHandling.SheetData.EnabledB(Abs(KeyHandling.SheetData.EnabledB.GetLength(0) - 1 - (kolumna - 1) / 2), wiersz, kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu półek
                    If KeyHandling.SheetData.FlipSecondHalfColumns Then
                        ' The row is reflected for the odd-column pair.
                        KeyHandling.SheetData.EnabledA(kolumna, Abs(KeyHandling.SheetData.EnabledA.GetLength(1) - 1 - wiersz), kpage) = False
                        KeyHandling.SheetData.EnabledA(kolumna - 1, Abs(KeyHandling.SheetData.EnabledA.GetLength(1) - 1 - wiersz), kpage) = False
                        ' The parent column is restored on the reflected row.
                        KeyHandling.SheetData.EnabledB((kolumna - 1) / 2, Abs(KeyHandling.SheetData.EnabledB.GetLength(1) - 1 - wiersz), kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.DoubleSided Then
                        ' The column-reflected odd pair is cleared on the other page.
                        KeyHandling.SheetData.EnabledA(Abs(KeyHandling.SheetData.EnabledA.GetLength(0) - 1 - kolumna), wiersz, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledA(Abs(KeyHandling.SheetData.EnabledA.GetLength(0) - 1 - (kolumna - 1)), wiersz, Abs(1 - kpage)) = False
                        ' The reflected parent is restored on page Abs(1-kpage).
                        KeyHandling.SheetData.EnabledB(Abs(KeyHandling.SheetData.EnabledB.GetLength(0) - 1 - (kolumna - 1) / 2), wiersz, Abs(1 - kpage)) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.Mirrored Then
                        ' The row-reflected odd pair is cleared on the other page.
                        KeyHandling.SheetData.EnabledA(kolumna, Abs(KeyHandling.SheetData.EnabledA.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledA(kolumna - 1, Abs(KeyHandling.SheetData.EnabledA.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        ' The B cell is restored on the reflected row of the other page.
                        KeyHandling.SheetData.EnabledB((kolumna - 1) / 2, Abs(KeyHandling.SheetData.EnabledB.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = True
                    End If
                End If
            End If

            ' In this mode level 8 groups three EnabledC columns into one EnabledE column on the
            ' same row. Only columns 0 to 5 are matched, so any other kolumna changes nothing.
            If szereg = 8 Then
                ' Columns 0 and 3 start their triple. For example, kolumna 3 clears C columns 3, 4
                ' and 5 and restores E column 1.
                If kolumna = 0 Or kolumna = 3 Then
                    KeyHandling.SheetData.EnabledC(kolumna, wiersz, kpage) = False
                    KeyHandling.SheetData.EnabledC(kolumna + 1, wiersz, kpage) = False
                    KeyHandling.SheetData.EnabledC(kolumna + 2, wiersz, kpage) = False
                    ' kolumna / 3 gives exactly 0 or 1 for the two matched columns.
                    KeyHandling.SheetData.EnabledE(kolumna / 3, wiersz, kpage) = True
                    ' Usunięcie podziału powstałego przy sumowaniu gazet
                    If KeyHandling.SheetData.FlipSecondHalfRows Then
                        ' Each column of the triple is reflected. With 6 C columns and kolumna 0,
                        ' columns 5, 4 and 3 are cleared.
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - (kolumna + 1)), wiersz, kpage) = False
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - (kolumna + 2)), wiersz, kpage) = False
                        ' With 2 E columns and kolumna 0, the restored column is 2-1-0 = 1, the
                        ' parent of C columns 3 to 5.
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - kolumna / 3), wiersz, kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu półek
                    If KeyHandling.SheetData.FlipSecondHalfColumns Then
                        ' The row is reflected for all three columns. C and E must have equal row
                        ' counts for the E write to hit the same row.
                        KeyHandling.SheetData.EnabledC(kolumna, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - wiersz), kpage) = False
                        KeyHandling.SheetData.EnabledC(kolumna + 1, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - wiersz), kpage) = False
                        KeyHandling.SheetData.EnabledC(kolumna + 2, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - wiersz), kpage) = False
                        ' E column kolumna/3 is restored on the reflected row.
                        KeyHandling.SheetData.EnabledE(kolumna / 3, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - wiersz), kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.DoubleSided Then
                        ' The column-reflected triple is cleared on page Abs(1-kpage).
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - kolumna), wiersz, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - (kolumna + 1)), wiersz, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - (kolumna + 2)), wiersz, Abs(1 - kpage)) = False
                        ' The reflected E column is restored on the other page.
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - kolumna / 3), wiersz, Abs(1 - kpage)) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.Mirrored Then
                        ' The row-reflected triple is cleared on the other page.
                        KeyHandling.SheetData.EnabledC(kolumna, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledC(kolumna + 1, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledC(kolumna + 2, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        ' The E cell is restored on the reflected row of the other page.
                        KeyHandling.SheetData.EnabledE(kolumna / 3, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = True
                    End If
                End If
                ' Columns 1 and 4 are the middle of their triple, which spans kolumna-1 to
                ' kolumna+1. For example, kolumna 4 clears C columns 3, 4 and 5 and restores E
                ' column 1. The order of the three writes does not matter because each sets a
                ' different cell to False.
                If kolumna = 1 Or kolumna = 4 Then
                    KeyHandling.SheetData.EnabledC(kolumna, wiersz, kpage) = False
                    KeyHandling.SheetData.EnabledC(kolumna + 1, wiersz, kpage) = False
                    KeyHandling.SheetData.EnabledC(kolumna - 1, wiersz, kpage) = False
                    ' (kolumna-1)/3 gives exactly 0 or 1 for columns 1 and 4.
                    KeyHandling.SheetData.EnabledE((kolumna - 1) / 3, wiersz, kpage) = True
                    ' Usunięcie podziału powstałego przy sumowaniu gazet
                    If KeyHandling.SheetData.FlipSecondHalfRows Then
                        ' With 6 C columns and kolumna 1, the reflected cells are columns 4, 3 and
                        ' 5.
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - (kolumna + 1)), wiersz, kpage) = False
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - (kolumna - 1)), wiersz, kpage) = False
                        ' With 2 E columns, (1-1)/3 = 0 reflects to 1.
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - (kolumna - 1) / 3), wiersz, kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu półek
                    If KeyHandling.SheetData.FlipSecondHalfColumns Then
                        ' The row is reflected for the middle-column triple on the same page.
                        KeyHandling.SheetData.EnabledC(kolumna, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - wiersz), kpage) = False
                        KeyHandling.SheetData.EnabledC(kolumna + 1, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - wiersz), kpage) = False
                        KeyHandling.SheetData.EnabledC(kolumna - 1, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - wiersz), kpage) = False
                        ' The parent column is restored on the reflected row.
                        KeyHandling.SheetData.EnabledE((kolumna - 1) / 3, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - wiersz), kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.DoubleSided Then
                        ' The column-reflected middle-column triple is cleared on the other page.
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - kolumna), wiersz, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - (kolumna + 1)), wiersz, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - (kolumna - 1)), wiersz, Abs(1 - kpage)) = False
                        ' The reflected parent is restored on page Abs(1-kpage).
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - (kolumna - 1) / 3), wiersz, Abs(1 - kpage)) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.Mirrored Then
                        ' The row-reflected middle-column triple is cleared on the other page.
                        KeyHandling.SheetData.EnabledC(kolumna, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledC(kolumna + 1, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledC(kolumna - 1, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        ' The E cell is restored on the reflected row of the other page.
                        KeyHandling.SheetData.EnabledE((kolumna - 1) / 3, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = True
                    End If
                End If
                ' Columns 2 and 5 end their triple, which spans kolumna-2 to kolumna. For example,
                ' kolumna 2 clears C columns 2, 0 and 1 and restores E column 0.
                If kolumna = 2 Or kolumna = 5 Then
                    KeyHandling.SheetData.EnabledC(kolumna, wiersz, kpage) = False
                    KeyHandling.SheetData.EnabledC(kolumna - 2, wiersz, kpage) = False
                    KeyHandling.SheetData.EnabledC(kolumna - 1, wiersz, kpage) = False
                    ' (kolumna-2)/3 gives exactly 0 or 1 for columns 2 and 5.
                    KeyHandling.SheetData.EnabledE((kolumna - 2) / 3, wiersz, kpage) = True
                    ' Usunięcie podziału powstałego przy sumowaniu gazet
                    If KeyHandling.SheetData.FlipSecondHalfRows Then
                        ' With 6 C columns and kolumna 5, the reflected cells are columns 0, 2 and
                        ' 1.
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - (kolumna - 2)), wiersz, kpage) = False
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - (kolumna - 1)), wiersz, kpage) = False
                        ' With 2 E columns, (5-2)/3 = 1 reflects to 0, the parent of C columns 0
                        ' to 2.
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - (kolumna - 2) / 3), wiersz, kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu półek
                    If KeyHandling.SheetData.FlipSecondHalfColumns Then
                        ' The row is reflected for the last-column triple on the same page.
                        KeyHandling.SheetData.EnabledC(kolumna, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - wiersz), kpage) = False
                        KeyHandling.SheetData.EnabledC(kolumna - 2, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - wiersz), kpage) = False
                        KeyHandling.SheetData.EnabledC(kolumna - 1, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - wiersz), kpage) = False
                        ' The parent column is restored on the reflected row.
                        KeyHandling.SheetData.EnabledE((kolumna - 2) / 3, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - wiersz), kpage) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.DoubleSided Then
                        ' The column-reflected last-column triple is cleared on the other page.
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - kolumna), wiersz, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - (kolumna - 2)), wiersz, Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledC(Abs(KeyHandling.SheetData.EnabledC.GetLength(0) - 1 - (kolumna - 1)), wiersz, Abs(1 - kpage)) = False
                        ' The reflected parent is restored on page Abs(1-kpage).
                        KeyHandling.SheetData.EnabledE(Abs(KeyHandling.SheetData.EnabledE.GetLength(0) - 1 - (kolumna - 2) / 3), wiersz, Abs(1 - kpage)) = True
                    End If
                    ' Usunięcie podziału powstałego przy sumowaniu gazet i półek
                    If KeyHandling.SheetData.Mirrored Then
                        ' The row-reflected last-column triple is cleared on the other page.
                        KeyHandling.SheetData.EnabledC(kolumna, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledC(kolumna - 2, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        KeyHandling.SheetData.EnabledC(kolumna - 1, Abs(KeyHandling.SheetData.EnabledC.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = False
                        ' The E cell is restored on the reflected row of the other page, which is
                        ' the last write this method makes.
                        KeyHandling.SheetData.EnabledE((kolumna - 2) / 3, Abs(KeyHandling.SheetData.EnabledE.GetLength(1) - 1 - wiersz), Abs(1 - kpage)) = True
                    End If
                End If
            End If
        End If

    End Sub

End Class
End Namespace
