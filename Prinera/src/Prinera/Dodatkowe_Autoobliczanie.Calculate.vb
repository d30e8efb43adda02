' Searches for the cheapest number of print sheets for the items listed in DGWX. Calculate works
' out the minimum sheet count and resets the sheet-count control and the layout arrays. It then
' calls Oblicz for each candidate count, writes that count's cost into DGWKoszt and highlights the
' lowest cost so far. Each cost is the surplus sheets times the sheet price, plus the tooling
' price once for every count beyond the minimum. Either every count up to the item count is tried,
' or the search stops after nud_IloscProb counts without finding a cheaper one.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports Infralution.Licensing
Imports PrineraLicenseService
Imports LicenseType = PrineraLicenseService.LicenseType
Imports System.IO.Compression
Imports DynamicPDF
Imports DynamicPDF.Merger
Imports DynamicPDF.Merger.PageRange
Imports DynamicPDF.Merger.PaperStandard
Imports O2S.Components.PDFRender4NET
Imports O2S.Components.PDFView4NET
Imports System.Drawing.Imaging
Namespace Prinera
Partial Public Class Dodatkowe_Autoobliczanie
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Deklaracje zmiennych i stałych"

#End Region

    Public Sub Calculate()
        PlikPDFWygenerowany = False
        TableLayoutPanel1.Enabled = False
        TableLayoutPanel10.Enabled = False
        LabelStatus.Text = "Liczenie kosztów..."
        DGWX.ColumnCount = 3
        TLP_PokazujRozklad.Enabled = False
        Refresh()
        ' maxwierszy is the DGWX row count less five. It sizes the item arrays and is also the
        ' highest sheet count tried.
        maxwierszy = DGWX.RowCount - 5

        ReDim NakladyPrac(0 To maxwierszy)

        maxnaklad = 0

        minnaklad = DGWX.Item(2, 0).Value

        RunCount = 0

        If chb_NWD.Checked = True Then
            NWD_true = ComputeCommonDivisor()
        Else
            NWD_true = 1
        End If


        ' Rounding up gives enough sheets to hold every item. For example, 10 items at 4 per sheet
        ' give Ceiling(2.5) = 3 sheets.
        MinimalnaIloscArkuszy = Math.Ceiling(maxwierszy / UsagePerSheet)
        CanUpdate = False
        LabelX4.Text = "Minimalna liczba arkuszy: " & MinimalnaIloscArkuszy & " ; maksymalna: " & NUD_IloscArkuszy.Maximum & "."
        Refresh()
        NUD_IloscArkuszy.Minimum = MinimalnaIloscArkuszy
        NUD_IloscArkuszy.Value = MinimalnaIloscArkuszy
        NUD_IloscArkuszy.Refresh()
        CanUpdate = True

        ReDim FinalnaTablicaRozkladow(0, 0, 0)
        ReDim ObliczonyRozkladTAKNIE(0)

        ' The layout arrays are sized for every sheet count the control allows.
        ' ObliczonyRozkladTAKNIE keeps one flag per count, and the loop below starts them all as
        ' not computed.
        ReDim FinalnaTablicaRozkladow(NUD_IloscArkuszy.Maximum, NUD_IloscArkuszy.Maximum + 3, maxwierszy + 6)
        ReDim ObliczonyRozkladTAKNIE(NUD_IloscArkuszy.Maximum)


        For i As Integer = 0 To NUD_IloscArkuszy.Maximum
            ObliczonyRozkladTAKNIE(i) = False
        Next

        'Uzupełnianie tabelki kosztów.
        DGWKoszt.RowCount = maxwierszy - MinimalnaIloscArkuszy + 1

        ' Each cost row stands for one candidate count, from the minimum up to maxwierszy. With 10
        ' items and a minimum of 3 there are 8 rows, and row j is j + 3 sheets. The "???" marker
        ' shows that a count has not been computed yet, and the cost scans skip it.
        For j As Integer = 0 To DGWKoszt.RowCount - 1
            DGWKoszt.Item(0, j).Value = "???"
            DGWKoszt.Rows(j).HeaderCell.Value = "Ark. x" & (j + MinimalnaIloscArkuszy)
        Next
        DGWKoszt.Rows(0).HeaderCell.Value = "MINIMUM: " & MinimalnaIloscArkuszy

        'Obliczanie i inicjowanie się pierwszym rozkładem.
        Oblicz(MinimalnaIloscArkuszy)

        Dim koszt As Single = 0
        Dim kosztnajnizszy As Single = 0
        Dim nr As Integer = 1

        ' The minimum count pays no tooling charge, so row 0 starts out as the cheapest cost. This
        ' reads NadmiarArkuszy right after Oblicz has run for that count.
        kosztnajnizszy = NadmiarArkuszy * CenaArkusza

        DGWKoszt.Item(0, 0).Value = kosztnajnizszy
        Refresh()
        ' On cancel the cursor and panels are restored and the flag is cleared. The sub then exits
        ' without changing the chosen sheet count.
        If _cancelRequested = True Then
            Cursor = Cursors.Default
            PrzywrocPanele()
            _cancelRequested = False
            Exit Sub
        End If
        Dim skorygowana_iloscP As Integer = 0

        If ch_RozkladNonFull.Checked = False Then
            For k As Integer = MinimalnaIloscArkuszy + 1 To maxwierszy
                Oblicz(k)
                ' nr counts how far this count is above the minimum. With a minimum of 3 and k =
                ' 5, the cost goes to row 2 and includes 2 × CenaNarzadu.
                koszt = NadmiarArkuszy * CenaArkusza + (CenaNarzadu * nr)

                DGWKoszt.Item(0, k - MinimalnaIloscArkuszy).Value = koszt
                nr = nr + 1


                DGWKoszt.SelectAll()
                kosztnajnizszy = DGWKoszt.Item(0, 0).Value
                ' Rescans every computed row for the lowest cost. The comparison is strict, so on
                ' a tie the lower sheet count is kept. Every cell is then reset to white, and only
                ' the winner is painted dark red and selected.
                For i As Integer = 0 To DGWKoszt.Rows.Count - 1
                    DGWKoszt.Item(0, i).Selected = False

                    If Not CStr(DGWKoszt.Item(0, i).Value) = "???" Then
                        If (DGWKoszt.Item(0, i).Value < kosztnajnizszy) Then
                            kosztnajnizszy = DGWKoszt.Item(0, i).Value
                            skorygowana_iloscP = i
                        End If
                    End If

                    DGWKoszt.Item(0, i).Style.BackColor = Color.White
                    DGWKoszt.Item(0, i).Style.ForeColor = Color.Black
                Next
                DGWKoszt.Item(0, skorygowana_iloscP).Style.BackColor = Color.DarkRed
                DGWKoszt.Item(0, skorygowana_iloscP).Style.ForeColor = Color.White
                DGWKoszt.Item(0, skorygowana_iloscP).Selected = True
                Refresh()

                If _cancelRequested = True Then
                    Cursor = Cursors.Default
                    PrzywrocPanele()
                    _cancelRequested = False
                    Exit Sub
                End If
            Next
        End If

        If ch_RozkladNonFull.Checked = True Then
            For k As Integer = MinimalnaIloscArkuszy + 1 To maxwierszy
                Oblicz(k)
                koszt = NadmiarArkuszy * CenaArkusza + (CenaNarzadu * nr)
                DGWKoszt.Item(0, k - MinimalnaIloscArkuszy).Value = koszt
                Refresh()
                nr = nr + 1


                DGWKoszt.SelectAll()
                skorygowana_iloscP = 0
                kosztnajnizszy = DGWKoszt.Item(0, 0).Value
                For i As Integer = 0 To DGWKoszt.Rows.Count - 1
                    DGWKoszt.Item(0, i).Selected = False
                    If Not CStr(DGWKoszt.Item(0, i).Value) = "???" Then
                        If (DGWKoszt.Item(0, i).Value < kosztnajnizszy) Then
                            kosztnajnizszy = DGWKoszt.Item(0, i).Value
                            skorygowana_iloscP = i
                        End If
                    End If

                    DGWKoszt.Item(0, i).Style.BackColor = Color.White
                    DGWKoszt.Item(0, i).Style.ForeColor = Color.Black
                Next
                DGWKoszt.Item(0, skorygowana_iloscP).Style.BackColor = Color.DarkRed
                DGWKoszt.Item(0, skorygowana_iloscP).Style.ForeColor = Color.White
                DGWKoszt.Item(0, skorygowana_iloscP).Selected = True
                Refresh()

                ' nr has already been incremented, so this test is true once the current row is
                ' nud_IloscProb rows past the best one. For example, with a limit of 2 and the
                ' best at row 1, the search stops after row 3 is computed.
                If (skorygowana_iloscP + nud_IloscProb.Value + 1 = nr) Then
                    _cancelRequested = False
                    Exit For
                End If

                If _cancelRequested = True Then
                    Cursor = Cursors.Default
                    PrzywrocPanele()
                    _cancelRequested = False
                    Exit Sub
                End If
            Next
        End If

        CanUpdate = True
        ' Applies the cheapest count, which is the minimum plus the winning row index, with
        ' CanUpdate set to True.
        If Not NUD_IloscArkuszy.Value = MinimalnaIloscArkuszy + skorygowana_iloscP Then
            NUD_IloscArkuszy.Value = MinimalnaIloscArkuszy + skorygowana_iloscP
        End If

        CanUpdate = True
        PrzywrocPanele()


        CanUpdate = True
    End Sub

    ' Re-enables the panels that Calculate disables and clears its status, when a run ends or is cancelled.
    Private Sub PrzywrocPanele()
        LabelStatus.Text = ""
        TableLayoutPanel1.Enabled = True
        TableLayoutPanel10.Enabled = True
        TLP_PokazujRozklad.Enabled = True
    End Sub


End Class
End Namespace
