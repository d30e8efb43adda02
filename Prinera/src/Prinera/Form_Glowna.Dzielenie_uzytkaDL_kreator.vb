' Turns one cell of the SheetData.Uzytki grid into three consecutive cells of the
' SheetData.UzytkiDL grid, then repeats that change at the positions given by the sheet's column
' symmetry, row symmetry, double-sided and mirrored flags. Both arrays are indexed (column, row,
' page). For product types 1 and 3 the three new cells run along the row axis, and for type 2 they
' run along the column axis. Each mirrored index is Abs(length - 1 - index), taken against the
' array being written, and the opposite page is Abs(kpage - 1).
Imports System.Drawing.Printing
Imports System.Runtime.CompilerServices
Imports DevComponents.DotNetBar
Imports Microsoft.Win32
Imports System.Math
Imports KeyHandling

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Works only by writing to the shared SheetData arrays. The scaled indices (three times the
    ''' index, plus up to two) must fit inside UzytkiDL, or an IndexOutOfRangeException stops the
    ''' method partway and leaves the earlier writes in place. Nothing happens unless szereg is 4.
    ''' </summary>
    Public Sub Dzielenie_uzytkaDL_kreator(szereg As Integer, kolumna As Integer, wiersz As Integer, kpage As Integer)
        ' A product type cannot equal both 1 or 3 and 2 at once, so at most one of the two
        ' branches runs per call.
        If (SheetData.Kreator_typ_produktu = 3 Or SheetData.Kreator_typ_produktu = 1) AndAlso szereg = 4 Then
            SheetData.Uzytki(kolumna, wiersz, kpage) = False
            ' Row wiersz maps to UzytkiDL rows wiersz*3 through wiersz*3+2, and the column stays
            ' kolumna; for example, wiersz 2 gives rows 6, 7 and 8.
            SheetData.UzytkiDL(kolumna, wiersz * 3, kpage) = True
            SheetData.UzytkiDL(kolumna, wiersz * 3 + 1, kpage) = True
            SheetData.UzytkiDL(kolumna, wiersz * 3 + 2, kpage) = True
            If SheetData.SymetriaKolumn = True Then
                SheetData.Uzytki(Abs(SheetData.Uzytki.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                ' This branch scales only rows, so the column is mirrored with the unscaled
                ' kolumna against UzytkiDL's first dimension; with 8 columns, kolumna 1 mirrors to
                ' 6.
                SheetData.UzytkiDL(Abs(SheetData.UzytkiDL.GetLength(0) - 1 - kolumna), wiersz * 3, kpage) = True
                SheetData.UzytkiDL(Abs(SheetData.UzytkiDL.GetLength(0) - 1 - kolumna), wiersz * 3 + 1, kpage) = True
                SheetData.UzytkiDL(Abs(SheetData.UzytkiDL.GetLength(0) - 1 - kolumna), wiersz * 3 + 2, kpage) = True
            End If
            If SheetData.SymetriaWierszy = True Then
                SheetData.Uzytki(kolumna, Abs(SheetData.Uzytki.GetLength(1) - 1 - wiersz), kpage) = False
                ' Each scaled row is mirrored on its own, so the block comes out in reverse order;
                ' with 12 UzytkiDL rows, rows 6, 7 and 8 map to 5, 4 and 3.
                SheetData.UzytkiDL(kolumna, Abs(SheetData.UzytkiDL.GetLength(1) - 1 - (wiersz * 3)), kpage) = True
                SheetData.UzytkiDL(kolumna, Abs(SheetData.UzytkiDL.GetLength(1) - 1 - (wiersz * 3 + 1)), kpage) = True
                SheetData.UzytkiDL(kolumna, Abs(SheetData.UzytkiDL.GetLength(1) - 1 - (wiersz * 3 + 2)), kpage) = True
            End If
            ' The double-sided copy goes to the other page, so page 0 writes to page 1 and page 1
            ' writes to page 0; it mirrors the column and keeps the row.
            If SheetData.DoubleSided = True Then
                SheetData.Uzytki(Abs(SheetData.Uzytki.GetLength(0) - 1 - kolumna), wiersz, Abs((kpage - 1))) = False
                SheetData.UzytkiDL(Abs(SheetData.UzytkiDL.GetLength(0) - 1 - kolumna), wiersz * 3, Abs((kpage - 1))) = True
                SheetData.UzytkiDL(Abs(SheetData.UzytkiDL.GetLength(0) - 1 - kolumna), wiersz * 3 + 1, Abs((kpage - 1))) = True
                SheetData.UzytkiDL(Abs(SheetData.UzytkiDL.GetLength(0) - 1 - kolumna), wiersz * 3 + 2, Abs((kpage - 1))) = True
            End If
            ' The mirrored copy also goes to the other page, but it mirrors the row instead of the
            ' column.
            If SheetData.Mirrored = True Then
                SheetData.Uzytki(kolumna, Abs((SheetData.Uzytki.GetLength(1) - 1 - wiersz)), Abs((kpage - 1))) = False
                SheetData.UzytkiDL(kolumna, Abs(SheetData.UzytkiDL.GetLength(1) - 1 - (wiersz * 3)), Abs((kpage - 1))) = True
                SheetData.UzytkiDL(kolumna, Abs(SheetData.UzytkiDL.GetLength(1) - 1 - (wiersz * 3 + 1)), Abs((kpage - 1))) = True
                SheetData.UzytkiDL(kolumna, Abs(SheetData.UzytkiDL.GetLength(1) - 1 - (wiersz * 3 + 2)), Abs((kpage - 1))) = True
            End If
        End If

        ' Type 2 scales the column index by three and leaves rows unscaled.
        If SheetData.Kreator_typ_produktu = 2 AndAlso szereg = 4 Then
            SheetData.Uzytki(kolumna, wiersz, kpage) = False
            ' Column kolumna maps to UzytkiDL columns kolumna*3 through kolumna*3+2; for example,
            ' kolumna 1 gives columns 3, 4 and 5.
            SheetData.UzytkiDL(kolumna * 3, wiersz, kpage) = True
            SheetData.UzytkiDL(kolumna * 3 + 1, wiersz, kpage) = True
            SheetData.UzytkiDL(kolumna * 3 + 2, wiersz, kpage) = True
            If SheetData.SymetriaKolumn = True Then
                SheetData.Uzytki(Abs(SheetData.Uzytki.GetLength(0) - 1 - kolumna), wiersz, kpage) = False
                ' Multiplication binds before subtraction, so kolumna*3 is mirrored as a whole;
                ' with 9 UzytkiDL columns, columns 3, 4 and 5 map to 5, 4 and 3.
                SheetData.UzytkiDL(Abs(SheetData.UzytkiDL.GetLength(0) - 1 - kolumna * 3), wiersz, kpage) = True
                SheetData.UzytkiDL(Abs(SheetData.UzytkiDL.GetLength(0) - 1 - (kolumna * 3 + 1)), wiersz, kpage) = True
                SheetData.UzytkiDL(Abs(SheetData.UzytkiDL.GetLength(0) - 1 - (kolumna * 3 + 2)), wiersz, kpage) = True
            End If
            If SheetData.SymetriaWierszy = True Then
                SheetData.Uzytki(kolumna, Abs(SheetData.Uzytki.GetLength(1) - 1 - wiersz), kpage) = False
                ' Rows are not scaled in this branch, so the row is mirrored with the unscaled
                ' wiersz against UzytkiDL's second dimension.
                SheetData.UzytkiDL(kolumna * 3, Abs(SheetData.UzytkiDL.GetLength(1) - 1 - wiersz), kpage) = True
                SheetData.UzytkiDL(kolumna * 3 + 1, Abs(SheetData.UzytkiDL.GetLength(1) - 1 - wiersz), kpage) = True
                SheetData.UzytkiDL(kolumna * 3 + 2, Abs(SheetData.UzytkiDL.GetLength(1) - 1 - wiersz), kpage) = True
            End If
            ' As in the row-wise branch, the back page mirrors columns and the Mirrored case below
            ' mirrors rows, and both write to page Abs(kpage - 1).
            If SheetData.DoubleSided = True Then
                SheetData.Uzytki(Abs(SheetData.Uzytki.GetLength(0) - 1 - kolumna), wiersz, Abs((kpage - 1))) = False
                SheetData.UzytkiDL(Abs(SheetData.UzytkiDL.GetLength(0) - 1 - kolumna * 3), wiersz, Abs((kpage - 1))) = True
                SheetData.UzytkiDL(Abs(SheetData.UzytkiDL.GetLength(0) - 1 - (kolumna * 3 + 1)), wiersz, Abs((kpage - 1))) = True
                SheetData.UzytkiDL(Abs(SheetData.UzytkiDL.GetLength(0) - 1 - (kolumna * 3 + 2)), wiersz, Abs((kpage - 1))) = True
            End If
            If SheetData.Mirrored = True Then
                SheetData.Uzytki(kolumna, Abs((SheetData.Uzytki.GetLength(1) - 1 - wiersz)), Abs((kpage - 1))) = False
                SheetData.UzytkiDL(kolumna * 3, Abs(SheetData.UzytkiDL.GetLength(1) - 1 - wiersz), Abs((kpage - 1))) = True
                SheetData.UzytkiDL(kolumna * 3 + 1, Abs(SheetData.UzytkiDL.GetLength(1) - 1 - wiersz), Abs((kpage - 1))) = True
                SheetData.UzytkiDL(kolumna * 3 + 2, Abs(SheetData.UzytkiDL.GetLength(1) - 1 - wiersz), Abs((kpage - 1))) = True
            End If
        End If
    End Sub
End Class
End Namespace
