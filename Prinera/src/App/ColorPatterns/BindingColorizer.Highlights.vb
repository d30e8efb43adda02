' Fills six positions with Gold backgrounds, a sequence of the two LayoutCalculator page slots and
' a sequence of the literal codes 27 and 91. The sequences are chosen by comparing
' LayoutCalculator.Mode against seven strings looked up from StringTable. ApplyPrimaryHighlight
' picks one fixed layout per mode, while ApplyMarkerHighlight also branches on whether
' Form_Glowna.rm_Marki's Symbol equals BrandB's or BrandC's. For every mode the BrandC branch
' reproduces the primary layout, and the BrandB branch gives its swap, with PageSlot1 and
' PageSlot2 exchanged and 27 and 91 exchanged. Both methods read Mode and the brand symbols at
' call time and write only through the three setter calls.
Namespace App.ColorPatterns
Partial Module BindingColorizer

    ''' <summary>
    ''' Each mode test is a separate If rather than an ElseIf chain, so all seven comparisons run on
    ''' every call. When Mode equals none of the looked-up strings, nothing is written, not even the
    ''' background colours, and the previous values stay.
    ''' </summary>
    Public Sub ApplyPrimaryHighlight(ByVal d As Integer)
        ' Modes are recognised by comparing with a string fetched from StringTable by numeric key,
        ' and the lookup is repeated in every If on every call.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) Then
            SetRowBackColors(System.Drawing.Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold)
            ' Alternating layout starting with PageSlot1: positions 1, 3 and 5 take PageSlot1, and
            ' positions 2, 4 and 6 take PageSlot2.
            SetRowValues(Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2)
            ' The codes are literals and do not follow the slots one to one: position 4 holds
            ' PageSlot2 yet gets 27, and position 5 holds PageSlot1 yet gets 91. Reordering the
            ' slots therefore needs a matching edit here.
            SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
        End If
        ' Same layout and codes as the previous mode; the two differ only in the looked-up string
        ' they match.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76650) Then
            SetRowBackColors(System.Drawing.Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold)
            SetRowValues(Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2)
            SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
        End If
        ' This and the next two modes share the mirror of the first pattern: every PageSlot1
        ' becomes PageSlot2, every 27 becomes 91, and the reverse. The codes therefore read 91,
        ' 27, 91, 91, 27, 91.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76676) Then
            SetRowBackColors(System.Drawing.Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold)
            SetRowValues(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1)
            SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
        End If
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) Then
            SetRowBackColors(System.Drawing.Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold)
            SetRowValues(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1)
            SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
        End If
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76702) Then
            SetRowBackColors(System.Drawing.Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold)
            SetRowValues(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1)
            SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
        End If
        ' Block layout: the first three positions take PageSlot1 and the last three take
        ' PageSlot2, and every position gets 27 whatever its slot.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76286) Then
            SetRowBackColors(System.Drawing.Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold)
            SetRowValues(Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot2)
            SetTurnoverRowValues(27, 27, 27, 27, 27, 27)
        End If
        ' Mirror of the block layout: PageSlot2 in positions 1 to 3, PageSlot1 in positions 4 to
        ' 6, and 91 everywhere.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76330) Then
            SetRowBackColors(System.Drawing.Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold)
            SetRowValues(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot1)
            SetTurnoverRowValues(91, 91, 91, 91, 91, 91)
        End If
    End Sub

    ''' <summary>
    ''' Unlike ApplyPrimaryHighlight, the Gold backgrounds are set before any test, so they are
    ''' applied even when the mode or the brand matches nothing. In that case the slot and code
    ''' values keep what they held before.
    ''' </summary>
    Public Sub ApplyMarkerHighlight(ByVal d As Integer)
        SetRowBackColors(System.Drawing.Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold, Color.Gold)
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) Then
            ' BrandB gets the swap of what ApplyPrimaryHighlight gives this mode, starting with
            ' PageSlot2 and 91 instead of PageSlot1 and 27.
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                SetRowValues(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1)
                SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
            End If

            ' BrandC gets exactly the primary layout for this mode. The two brand tests are
            ' independent Ifs, so if BrandB and BrandC shared a Symbol, both would run and this
            ' second call's values would be the ones left.
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                SetRowValues(Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2)
                SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
            End If

        End If
        ' Same pair of branches as the mode above: BrandB gets the PageSlot2-first swap, and
        ' BrandC gets the PageSlot1-first primary layout.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76650) Then
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                SetRowValues(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1)
                SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
            End If

            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                SetRowValues(Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2)
                SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
            End If

        End If
        ' For this mode and the next two, the primary layout already starts with PageSlot2, so the
        ' roles flip. BrandB gets the PageSlot1-first sequence with codes 27, 91, 27, 27, 91, 27,
        ' and BrandC keeps the PageSlot2-first one.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76676) Then
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                SetRowValues(Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2)
                SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
            End If
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                SetRowValues(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1)
                SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
            End If

        End If
        ' Identical branch contents to the mode above; only the looked-up string differs.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) Then
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                SetRowValues(Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2)
                SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
            End If
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                SetRowValues(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1)
                SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
            End If

        End If
        ' Again the same BrandB and BrandC sequences as the two modes above.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76702) Then
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                SetRowValues(Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2)
                SetTurnoverRowValues(27, 91, 27, 27, 91, 27)
            End If

            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                SetRowValues(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1)
                SetTurnoverRowValues(91, 27, 91, 91, 27, 91)
            End If

        End If
        ' Block mode: BrandB gets the mirrored block, with PageSlot2 in positions 1 to 3 and 91
        ' throughout. BrandC keeps the primary PageSlot1 block with 27 throughout.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76286) Then
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                SetRowValues(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot1)
                SetTurnoverRowValues(91, 91, 91, 91, 91, 91)
            End If


            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                SetRowValues(Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot2)
                SetTurnoverRowValues(27, 27, 27, 27, 27, 27)
            End If

        End If
        ' This mode reverses the previous one. The primary layout here is the PageSlot2 block with
        ' 91s, so BrandB gets the PageSlot1 block with 27s.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76330) Then
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                SetRowValues(Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot2)
                SetTurnoverRowValues(27, 27, 27, 27, 27, 27)
            End If


            ' BrandC again matches ApplyPrimaryHighlight for this mode: the PageSlot2 block with
            ' code 91 at all six positions.
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                SetRowValues(Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot2, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot1, Imposition.LayoutCalculator.PageSlot1)
                SetTurnoverRowValues(91, 91, 91, 91, 91, 91)
            End If

        End If
    End Sub


End Module
End Namespace
