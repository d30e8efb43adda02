' Adds a half turn of 180, wrapped at 360, to three stored values of one layout cell on the active
' sheet, with a group number choosing which three. The single method Obrot_uzytka_kreator reads
' and writes shared four-index tables on SheetData. They are indexed by column, row, kpage and
' ImpositionState.ActiveSheetIndex, so which sheet it changes depends on which sheet is active
' when it is called. Each group number from 1 to 8 names a fixed trio of tables. The method
' returns nothing, so callers see its effect only through SheetData.
Imports VB = Microsoft.VisualBasic
Imports O2S.Components.PDF4NET
Imports O2S.Components.PDF4NET.PDFFile
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFRender4NET
Imports DevComponents.DotNetBar.Layout
Imports App.Geometry
Imports KeyHandling

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' szereg selects the trio of tables to change. Any value other than 1 to 8 leaves SheetData
    ''' untouched. kolumna, wiersz and kpage go straight into the table lookups with no range check
    ''' here, so the caller must pass indices valid for the active sheet. The sheet index is read
    ''' from ImpositionState.ActiveSheetIndex on every access rather than passed in.
    ''' </summary>
    Public Sub Obrot_uzytka_kreator(ByVal szereg As Integer, ByVal kolumna As Integer, ByVal wiersz As Integer, ByVal kpage As Integer)
        ' Each group adds 180 to its three entries and then folds them back below 360. Starting
        ' from 0 an entry goes to 180, and from 180 it goes to 360 and then back to 0. Two calls
        ' with the same arguments therefore restore entries that began in the range 0 up to 360.
        ' All three entries shift by the same amount, so their differences modulo 360 are kept.
        If szereg = 1 Then
            ' The raw sum is stored before any wrap check. Between these three lines and the
            ' checks below, an entry can hold 360 or more, for example 200 + 180 = 380.
            SheetData.ObrotZaokraglijMaks(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotZaokraglijMaks(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) + 180
            SheetData.ObrotZaokraglijMin(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotZaokraglijMin(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) + 180
            SheetData.ObrotWyciecieUzytku(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotWyciecieUzytku(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) + 180

            ' Only one 360 is taken off, rather than a full modulo. An entry at 270 becomes 450
            ' and then 90. An entry already at 540 before the call becomes 720 and then stays at
            ' 360. A negative entry gets no lower-bound fix, so -90 ends at 90.
            If SheetData.ObrotZaokraglijMaks(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) >= 360 Then SheetData.ObrotZaokraglijMaks(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotZaokraglijMaks(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) - 360
            If SheetData.ObrotZaokraglijMin(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) >= 360 Then SheetData.ObrotZaokraglijMin(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotZaokraglijMin(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) - 360
            If SheetData.ObrotWyciecieUzytku(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) >= 360 Then SheetData.ObrotWyciecieUzytku(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotWyciecieUzytku(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) - 360

        End If
        ' Each group is tested with its own If rather than ElseIf or Select Case. szereg holds one
        ' value, so at most one block changes data, but all eight comparisons run on every call.
        If szereg = 2 Then
            SheetData.ObrotZaokraglijRog1(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotZaokraglijRog1(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) + 180
            SheetData.ObrotZaokraglijRog2(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotZaokraglijRog2(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) + 180
            SheetData.ObrotCiecieRog3(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotCiecieRog3(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) + 180

            ' The three checks run after all three additions, and each check reads its own entry
            ' only, so their order does not change the result.
            If SheetData.ObrotZaokraglijRog1(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) >= 360 Then SheetData.ObrotZaokraglijRog1(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotZaokraglijRog1(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) - 360
            If SheetData.ObrotZaokraglijRog2(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) >= 360 Then SheetData.ObrotZaokraglijRog2(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotZaokraglijRog2(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) - 360
            If SheetData.ObrotCiecieRog3(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) >= 360 Then SheetData.ObrotCiecieRog3(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotCiecieRog3(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) - 360

        End If
        ' Group 3 follows the same add-then-wrap pattern on its own three tables. The start,
        ' middle and end entries of the trio are moved together.
        If szereg = 3 Then
            SheetData.ObrotWykrojnikPoczatek(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotWykrojnikPoczatek(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) + 180
            SheetData.ObrotWykrojnikW(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotWykrojnikW(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) + 180
            SheetData.ObrotWykrojnikKoniec(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotWykrojnikKoniec(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) + 180

            ' Each check compares with >= 360 rather than > 360, so an exact 360 is stored as 0.
            ' The stored range therefore stays 0 up to, but not including, 360 when the input was
            ' in that range.
            If SheetData.ObrotWykrojnikPoczatek(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) >= 360 Then SheetData.ObrotWykrojnikPoczatek(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotWykrojnikPoczatek(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) - 360
            If SheetData.ObrotWykrojnikW(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) >= 360 Then SheetData.ObrotWykrojnikW(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotWykrojnikW(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) - 360
            If SheetData.ObrotWykrojnikKoniec(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) >= 360 Then SheetData.ObrotWykrojnikKoniec(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotWykrojnikKoniec(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) - 360

        End If
        ' Group 4 applies the same half turn to its three tables. An entry at 90 becomes 270, with
        ' no wrap needed.
        If szereg = 4 Then
            SheetData.ObrotOknoKat1(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotOknoKat1(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) + 180
            SheetData.ObrotOknoKat2(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotOknoKat2(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) + 180
            SheetData.ObrotOknoKat3(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotOknoKat3(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) + 180

            ' The wrap only applies to entries that started at 180 or above. In that case, for
            ' example, 180 becomes 360 and then 0, and 300 becomes 480 and then 120.
            If SheetData.ObrotOknoKat1(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) >= 360 Then SheetData.ObrotOknoKat1(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotOknoKat1(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) - 360
            If SheetData.ObrotOknoKat2(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) >= 360 Then SheetData.ObrotOknoKat2(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotOknoKat2(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) - 360
            If SheetData.ObrotOknoKat3(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) >= 360 Then SheetData.ObrotOknoKat3(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotOknoKat3(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) - 360

        End If
        ' Group 5 follows the same pattern for its start, middle and end tables.
        If szereg = 5 Then
            SheetData.ObrotBigowaniePoczatek(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotBigowaniePoczatek(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) + 180
            SheetData.ObrotBigowanieW(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotBigowanieW(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) + 180
            SheetData.ObrotBigowanieKoniec(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotBigowanieKoniec(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) + 180

            ' The wrap is applied to each of the three entries separately. If they started at 0,
            ' 180 and 270, they end at 180, 0 and 90.
            If SheetData.ObrotBigowaniePoczatek(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) >= 360 Then SheetData.ObrotBigowaniePoczatek(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotBigowaniePoczatek(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) - 360
            If SheetData.ObrotBigowanieW(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) >= 360 Then SheetData.ObrotBigowanieW(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotBigowanieW(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) - 360
            If SheetData.ObrotBigowanieKoniec(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) >= 360 Then SheetData.ObrotBigowanieKoniec(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotBigowanieKoniec(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) - 360


        End If
        ' Group 6 changes its three numbered tables with the same add-then-wrap steps.
        If szereg = 6 Then
            SheetData.ObrotOknoPerforacja1(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotOknoPerforacja1(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) + 180
            SheetData.ObrotOknoPerforacja2(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotOknoPerforacja2(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) + 180
            SheetData.ObrotOknoPerforacja3(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotOknoPerforacja3(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) + 180

            ' After these checks, every entry that started in 0 up to 360 is again in that range.
            If SheetData.ObrotOknoPerforacja1(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) >= 360 Then SheetData.ObrotOknoPerforacja1(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotOknoPerforacja1(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) - 360
            If SheetData.ObrotOknoPerforacja2(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) >= 360 Then SheetData.ObrotOknoPerforacja2(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotOknoPerforacja2(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) - 360
            If SheetData.ObrotOknoPerforacja3(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) >= 360 Then SheetData.ObrotOknoPerforacja3(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotOknoPerforacja3(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) - 360

        End If
        ' Group 7 has no blank line between its additions and its checks, but the order is the
        ' same: all three sums are written first, then each is wrapped.
        If szereg = 7 Then
            SheetData.ObrotWycisniecieBlokStart(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotWycisniecieBlokStart(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) + 180
            SheetData.ObrotWycisniecieBlokW(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotWycisniecieBlokW(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) + 180
            SheetData.ObrotWycisniecieBlokKoniec(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotWycisniecieBlokKoniec(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) + 180
            ' The same single subtraction keeps entries that started in 0 up to 360 inside that
            ' range.
            If SheetData.ObrotWycisniecieBlokStart(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) >= 360 Then SheetData.ObrotWycisniecieBlokStart(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotWycisniecieBlokStart(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) - 360
            If SheetData.ObrotWycisniecieBlokW(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) >= 360 Then SheetData.ObrotWycisniecieBlokW(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotWycisniecieBlokW(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) - 360
            If SheetData.ObrotWycisniecieBlokKoniec(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) >= 360 Then SheetData.ObrotWycisniecieBlokKoniec(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotWycisniecieBlokKoniec(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) - 360

        End If
        ' Group 8 is the last group. Any szereg above 8, or zero or negative, falls through all
        ' eight tests and the Sub ends without changing anything.
        If szereg = 8 Then
            SheetData.ObrotNozykPionKat1(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotNozykPionKat1(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) + 180
            SheetData.ObrotNozykPionKat2(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotNozykPionKat2(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) + 180
            SheetData.ObrotNozykPionKat3(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotNozykPionKat3(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) + 180
            ' Each entry is wrapped on its own, as in the other groups. A value of 180 becomes 0
            ' and a value of 0 becomes 180, so repeated calls toggle the three entries between two
            ' positions.
            If SheetData.ObrotNozykPionKat1(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) >= 360 Then SheetData.ObrotNozykPionKat1(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotNozykPionKat1(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) - 360
            If SheetData.ObrotNozykPionKat2(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) >= 360 Then SheetData.ObrotNozykPionKat2(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotNozykPionKat2(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) - 360
            If SheetData.ObrotNozykPionKat3(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) >= 360 Then SheetData.ObrotNozykPionKat3(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) = SheetData.ObrotNozykPionKat3(kolumna, wiersz, kpage, ImpositionState.ActiveSheetIndex) - 360

        End If
    End Sub

End Class
End Namespace
