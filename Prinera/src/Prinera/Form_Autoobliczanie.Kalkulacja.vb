' Searches for the number of printing sheets with the lowest total cost. It starts from the
' smallest sheet count that fits every row of DGWX, calls Oblicz for each larger count, reads
' NadmiarArkuszy afterwards, writes each cost into DGWKoszt and highlights the cheapest row.
' Kalkulacja disables the input panels while it runs, and PrzywrocPanele re-enables them whether
' the search finishes or StopRequested ends it. The result is passed on by setting
' NUD_IloscArkuszy to the cheapest count. The arrays FinalnaTablicaRozkladow and
' ObliczonyRozkladTAKNIE are resized before any Oblicz call.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.AdvTree
Imports System.Drawing.Font
Imports O2S.Components.PDFView4NET

Namespace Prinera
Partial Public Class Form_Autoobliczanie
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Needs DGWX filled first, since its row 0 supplies minnaklad and its last five rows are
    ''' excluded from the count.
    ''' </summary>
    Public Sub Kalkulacja()
        PlikPDFWygenerowany = False

        Me.TableLayoutPanel1.Enabled = False
        Me.TableLayoutPanel8.Enabled = False
        Me.TableLayoutPanel4.Enabled = False
        Me.TableLayoutPanel10.Enabled = False

        Me.LabelStatus.Text = StringTable.StringTable.LookupString(38968)
        DGWX.ColumnCount = 3


        Me.TLP_PokazujRozklad.Enabled = False
        Me.Refresh()

        maxwierszy = DGWX.RowCount - 5                           'odejmowanie 5 bo ostatnie 5 rzedow ma PODSUMOWANIE


        ReDim NakladyPrac(maxwierszy)
        maxnaklad = 0

        minnaklad = CInt(Me.DGWX.Item(StringTable.StringTable.LookupString(37618), 0).Value)
        CostTotal = 0

        'Jezeli jest ustawione minimalny naklad na NWD to wyliczamy NWD.
        If chb_NWD.Checked = True Then
            NWD_true = ComputeGcd()
        Else
            NWD_true = 1
        End If

        ' "/" is floating division here, so 10 rows with UsagePerSheet 4 give 2.5, rounded up to 3
        ' sheets.
        MinimalnaIloscArkuszy = System.Math.Ceiling(maxwierszy / UsagePerSheet)

        ' Allowed stays False while the spinner minimum and value are changed, and is set True
        ' again before the final spinner update.
        Allowed = False
        Me.LabelX4.Text = StringTable.StringTable.LookupString(39108) & MinimalnaIloscArkuszy & StringTable.StringTable.LookupString(39170) & NUD_IloscArkuszy.Maximum & StringTable.StringTable.LookupString(39176)
        Me.Refresh()
        Me.NUD_IloscArkuszy.Minimum = MinimalnaIloscArkuszy
        Me.NUD_IloscArkuszy.Value = MinimalnaIloscArkuszy
        Me.NUD_IloscArkuszy.Refresh()

        Allowed = True
        ReDim FinalnaTablicaRozkladow(0, 0, 0)
        ReDim ObliczonyRozkladTAKNIE(0)
        ' Sized by the spinner maximum so every selectable sheet count has a slot.
        ' ObliczonyRozkladTAKNIE holds one flag per count, all starting False.
        ReDim FinalnaTablicaRozkladow(Me.NUD_IloscArkuszy.Maximum, Me.NUD_IloscArkuszy.Maximum + 3, maxwierszy + 6)

        ReDim ObliczonyRozkladTAKNIE(Me.NUD_IloscArkuszy.Maximum)


        For a As Integer = 0 To CInt(Me.NUD_IloscArkuszy.Maximum)
            ObliczonyRozkladTAKNIE(a) = False
        Next

        Dim minimalny As Single

        ' One cost row per sheet count, from the minimum up to one sheet per row. With 10 rows and
        ' minimum 3 that gives 8 rows, for counts 3 to 10. Rows still holding the placeholder text
        ' are skipped by the minimum scan.
        DGWKoszt.RowCount = maxwierszy - MinimalnaIloscArkuszy + 1

        For i = 0 To DGWKoszt.RowCount - 1
            DGWKoszt.Item(0, i).Value = StringTable.StringTable.LookupString(39184)
            DGWKoszt.Rows(i).HeaderCell.Value = StringTable.StringTable.LookupString(39190) & i + MinimalnaIloscArkuszy
        Next
        DGWKoszt.Rows(0).HeaderCell.Value = StringTable.StringTable.LookupString(39212) & MinimalnaIloscArkuszy
        Oblicz(MinimalnaIloscArkuszy)

        Dim ile As Integer = 1
        Dim Koszt As Single
        ' The cost at the minimum count covers only excess sheets, with no setup price added.
        minimalny = NadmiarArkuszy * CenaArkusza
        Dim indeks As Integer
        DGWKoszt.Item(0, 0).Value = minimalny
        Me.Refresh()

        ' A stop request exits without touching the spinner, and the flag is cleared so the next
        ' run starts fresh.
        If StopRequested = True Then
            Me.Cursor = Cursors.Default
            StopRequested = False
            PrzywrocPanele()
            Exit Sub
        End If

        indeks = 0
        'Bez uzupelniania
        If ch_RozkladNonFull.Checked = False Then


            For j = MinimalnaIloscArkuszy + 1 To maxwierszy

                Oblicz(j)
                ' ile equals j minus the minimum count, so each extra sheet adds one setup price.
                ' At j = 5 with minimum 3, the cost is excess sheets times the sheet price plus 2
                ' times CenaNarzadu.
                Koszt = (NadmiarArkuszy * CenaArkusza) + (CenaNarzadu * ile)
                DGWKoszt.Item(0, j - MinimalnaIloscArkuszy).Value = Koszt

                ile = ile + 1

                ' SelectAll followed by deselecting each cell in the scan leaves only the cheapest
                ' cell selected.
                Me.DGWKoszt.SelectAll()
                minimalny = DGWKoszt.Item(0, 0).Value

                For k = 0 To Me.DGWKoszt.Rows.Count - 1
                    DGWKoszt.Item(0, k).Selected = False
                    If CStr(DGWKoszt.Item(0, k).Value) <> StringTable.StringTable.LookupString(39184) Then
                        ' The strict comparison means a tie keeps the earlier, smaller sheet
                        ' count.
                        If DGWKoszt.Item(0, k).Value < minimalny Then
                            minimalny = CSng(DGWKoszt.Item(0, k).Value)
                            indeks = k
                        End If

                    End If
                    DGWKoszt(0, k).Style.BackColor = Color.White
                    DGWKoszt(0, k).Style.ForeColor = Color.Black
                Next

                DGWKoszt(0, indeks).Style.BackColor = Color.DarkRed
                DGWKoszt(0, indeks).Style.ForeColor = Color.White
                DGWKoszt.Item(0, indeks).Selected = True


                Me.Refresh()

                If StopRequested = True Then
                    Me.Cursor = Cursors.Default
                    StopRequested = False
                    PrzywrocPanele()
                    Exit Sub
                End If

            Next
        End If


        'Z UZUPELNIANIEM
        If ch_RozkladNonFull.Checked = True Then


            For j = MinimalnaIloscArkuszy + 1 To maxwierszy

                Oblicz(j)

                Koszt = (NadmiarArkuszy * CenaArkusza) + (CenaNarzadu * ile)
                DGWKoszt.Item(0, j - MinimalnaIloscArkuszy).Value = Koszt

                Me.Refresh()

                ile = ile + 1

                Me.DGWKoszt.SelectAll()
                indeks = 0
                minimalny = DGWKoszt.Item(0, 0).Value

                For k = 0 To Me.DGWKoszt.Rows.Count - 1
                    DGWKoszt.Item(0, k).Selected = False
                    If CStr(DGWKoszt.Item(0, k).Value) <> StringTable.StringTable.LookupString(39184) Then
                        If DGWKoszt.Item(0, k).Value < minimalny Then
                            minimalny = CSng(DGWKoszt.Item(0, k).Value)
                            indeks = k
                        End If


                    End If

                    DGWKoszt(0, k).Style.BackColor = Color.White
                    DGWKoszt(0, k).Style.ForeColor = Color.Black

                Next
                DGWKoszt(0, indeks).Style.BackColor = Color.DarkRed
                DGWKoszt(0, indeks).Style.ForeColor = Color.White
                DGWKoszt.Item(0, indeks).Selected = True

                Me.Refresh()

                ' After row r is computed, ile is r + 1, so the search ends once nud_IloscProb
                ' rows past the current best bring no cheaper cost. With the best at row 2 and 3
                ' tries, it stops after row 5, and later rows keep the placeholder text.
                If indeks + nud_IloscProb.Value + 1 = ile Then
                    StopRequested = False
                    Exit For
                End If

                If StopRequested = True Then
                    Me.Cursor = Cursors.Default
                    StopRequested = False
                    PrzywrocPanele()
                    Exit Sub
                End If

            Next

        End If
        Allowed = True
        ' Adding the row index to the minimum gives the cheapest sheet count, which is handed to
        ' the spinner.
        If Me.NUD_IloscArkuszy.Value <> MinimalnaIloscArkuszy + indeks Then
            Me.NUD_IloscArkuszy.Value = MinimalnaIloscArkuszy + indeks
        End If

        Allowed = True
        PrzywrocPanele()
        Me.Btn_Wypelnij.Enabled = True

        Allowed = True
    End Sub

    ''' <summary>
    ''' Undoes the disabling done at the start of Kalkulacja, on both the finished and the stopped
    ''' paths.
    ''' </summary>
    Private Sub PrzywrocPanele()
        Me.LabelStatus.Text = ""
        Me.TableLayoutPanel1.Enabled = True
        Me.TableLayoutPanel8.Enabled = True
        Me.TableLayoutPanel4.Enabled = True
        Me.TableLayoutPanel10.Enabled = True
        Me.TLP_PokazujRozklad.Enabled = True
    End Sub


End Class
End Namespace
