' Draws the edge signature marks by choosing a drawing routine and a set of slot arguments from
' the settings on the Znaczniki_Sygnatura form. The outer choice compares
' App.Geometry.ImpositionState.BlankCellText with two string-table entries. One entry leads to
' DrawSignatureStripe calls and the other to DrawSignatureMarkRectangle calls. Inside each branch,
' Imposition.LayoutCalculator.Mode picks one of three call patterns, all gated by the
' sb_SygnaturaNaKrawedzi switch. The RadioSd and RadioSg buttons each select one group of slots,
' and RadioSgd selects both. SettingsExporter.StripHeightLimit and SettingsExporter.XPosition
' supply the half offsets that split a shared slot into two marks.
Imports SettingsExport

Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

    ''' <summary>
    ''' The integers d and e are never read or changed here; every call passes them through
    ''' unchanged as its first two arguments, so their meaning is set by the caller and the two
    ''' drawing routines. Nothing is returned. All effects come from the drawing calls, made in
    ''' source order. When BlankCellText matches neither lookup string, or Mode matches none of the
    ''' three, nothing is drawn.
    ''' </summary>
    Public Sub DrawSignatureMarkers3(d As Integer, e As Integer)

        'zaznaczenia okna
        If App.Geometry.ImpositionState.BlankCellText = Global.StringTable.StringTable.LookupString(6392) Then

            ' Each mode block is tested with its own If rather than ElseIf, so all three
            ' comparisons run on every call. The blocks differ only in which radio group owns
            ' which row and in the vertical offsets used by the third mode.
            If Imposition.LayoutCalculator.Mode = Global.StringTable.StringTable.LookupString(77282) Then
                ' The edge-signature switch gates the whole mode block. When it is off, the radio
                ' buttons are not consulted and this mode draws nothing.
                If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

                    ' Row 1 belongs to the RadioSd group in this mode. RadioSgd is ORed into every
                    ' condition, so it always adds both groups, and with none of the three radios
                    ' checked no stripe is drawn. Visual Basic's Or evaluates both operands, which
                    ' here only means that both Checked properties are read.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        ' Form values come from My.Forms, the default instance of
                        ' Znaczniki_Sygnatura, which Visual Basic creates on first access if none
                        ' exists. The settings used are therefore those of that default instance.
                        DrawSignatureStripe(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If

                    ' Rows 0 and 2 belong to the RadioSg group here. RadioSd alone gives four
                    ' stripes, RadioSg alone gives eight, and RadioSgd gives all twelve.
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If


                    ' Row 2 repeats the row 0 pattern under the same condition with zero offsets;
                    ' only the row argument changes.
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                End If
            End If

            ' The second mode mirrors the first: the RadioSg group takes row 1 and the RadioSd
            ' group takes rows 0 and 2. RadioSd now yields eight stripes and RadioSg four, while
            ' RadioSgd still yields twelve. The calls are identical to the first mode; only the
            ' radio conditions are swapped.
            If Imposition.LayoutCalculator.Mode = Global.StringTable.StringTable.LookupString(77304) Then
                If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

                    ' Row 1 stripes, tied to RadioSg in this mode, with no offsets.
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If

                    ' Rows 0 and 2, tied to RadioSd in this mode, also with zero offsets.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                End If
            End If

            ' The third mode is the only stripe mode with a nonzero last argument. Both groups
            ' draw row 1: the RadioSg copy is shifted by plus half of StripHeightLimit and the
            ' RadioSd copy by minus half. With RadioSgd the two row-1 stripes therefore sit a full
            ' StripHeightLimit apart instead of coinciding. For example, StripHeightLimit 12 gives
            ' offsets +6 and -6, twelve apart.
            If Imposition.LayoutCalculator.Mode = Global.StringTable.StringTable.LookupString(77326) Then
                If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

                    ' The / operator is floating-point division in Visual Basic, so an odd limit
                    ' such as 7 gives 3.5 rather than 3. The offset reaches DrawSignatureStripe in
                    ' that form.
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2)
                    End If

                    ' Row 0 belongs only to the RadioSg group in this mode and carries no offset,
                    ' so RadioSd never draws row 0 here.
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If

                    ' The RadioSd copy of row 1 uses the negated half limit. Negating
                    ' StripHeightLimit before dividing gives the same value as negating the
                    ' quotient, for example -12 / 2 = -6.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExporter.StripHeightLimit / 2)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExporter.StripHeightLimit / 2)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExporter.StripHeightLimit / 2)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExporter.StripHeightLimit / 2)
                    End If

                    ' Row 2 belongs only to RadioSd in this mode. Each radio alone therefore gives
                    ' eight stripes, its shifted row 1 plus its own outer row, and RadioSgd gives
                    ' sixteen, with row 1 appearing twice at opposite offsets.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                End If
            End If
        End If

        ' Rectangle branch: every call here goes to DrawSignatureMarkRectangle. Its third argument
        ' runs 0 to 4 and its fourth is 1 or 2. Throughout this branch the Boolean is True exactly
        ' when the fourth argument is 2. The seventh argument carries the XPosition half offsets,
        ' and the last argument is always 0.
        If App.Geometry.ImpositionState.BlankCellText = Global.StringTable.StringTable.LookupString(6296) Then
            ' In this mode the RadioSg group takes columns 1 and 3, and the RadioSd group takes
            ' columns 0, 2 and 4. The groups share no column, so RadioSgd draws each column's
            ' marks once.
            If Imposition.LayoutCalculator.Mode = Global.StringTable.StringTable.LookupString(77282) Then
                If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

                    ' Each column is drawn as a pair of calls, fourth argument 1 with False and 2
                    ' with True, at zero offset for columns 1 and 3.
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If

                    ' Column 0 belongs to the RadioSd group here, and its pair is requested in the
                    ' order 2 then 1, the reverse of columns 1 and 3.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If

                    ' Column 2 is split only when XPosition is positive. Each member of the pair
                    ' is then drawn twice, at minus and plus half of XPosition, so the two copies
                    ' sit XPosition apart. For example, XPosition 10 gives offsets -5 and +5 and
                    ' four rectangles in column 2. Zero or a negative value takes the Else path.
                    If SettingsExporter.XPosition > 0 Then
                        If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            ' Because / returns a Double, an odd XPosition such as 7 gives offsets
                            ' of -3.5 and 3.5 rather than whole numbers.
                            DrawSignatureMarkRectangle(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2, 0)
                        End If
                        If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            DrawSignatureMarkRectangle(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2, 0)
                        End If
                        If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            DrawSignatureMarkRectangle(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2, 0)
                        End If
                        If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            DrawSignatureMarkRectangle(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2, 0)
                        End If
                    Else
                        ' With no positive XPosition, the column-2 pair is drawn once at zero
                        ' offset, giving two rectangles instead of four.
                        If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            DrawSignatureMarkRectangle(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                        If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            DrawSignatureMarkRectangle(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                    End If

                    ' Column 4 closes the RadioSd group. RadioSd alone draws six rectangles in
                    ' this mode, or eight when XPosition is positive. RadioSg alone draws four,
                    ' and RadioSgd draws ten or twelve.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                End If
            End If

            ' The second rectangle mode swaps the groups. RadioSd takes columns 1 and 3, and
            ' RadioSg takes columns 0, 2 and 4, including the XPosition split of column 2. The
            ' rectangle counts for the two radios are therefore exchanged compared with the first
            ' mode.
            If Imposition.LayoutCalculator.Mode = Global.StringTable.StringTable.LookupString(77304) Then
                If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

                    ' Columns 1 and 3 for RadioSd, with no offsets, in the same pair order as the
                    ' first mode.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If

                    ' Column 0 belongs to RadioSg in this mode, again requested 2 first, then 1.
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If

                    ' The split rule matches the first mode. A positive XPosition draws column 2
                    ' twice at minus and plus XPosition/2, and zero or a negative value draws it
                    ' once at 0.
                    If SettingsExporter.XPosition > 0 Then
                        If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            DrawSignatureMarkRectangle(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2, 0)
                        End If
                        If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            DrawSignatureMarkRectangle(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2, 0)
                        End If
                        If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            DrawSignatureMarkRectangle(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2, 0)
                        End If
                        If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            DrawSignatureMarkRectangle(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2, 0)
                        End If
                    Else
                        ' This is the unsplit fallback for zero or negative XPosition: one
                        ' column-2 pair with no offset.
                        If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            DrawSignatureMarkRectangle(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                        If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            DrawSignatureMarkRectangle(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                        End If
                    End If

                    ' Column 4 closes the RadioSg group. RadioSg alone gives six or eight
                    ' rectangles here, and RadioSd alone gives four.
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                End If
            End If

            ' The third rectangle mode differs from the other two. Columns 1 and 3 are in both
            ' groups, column 0 is only in RadioSd and column 4 only in RadioSg. Column 2 is split
            ' between the groups: RadioSd draws it at +XPosition/2 and RadioSg at -XPosition/2.
            ' There is no XPosition > 0 test here, so XPosition 0 puts both halves at 0, and a
            ' negative value swaps their sides.
            If Imposition.LayoutCalculator.Mode = Global.StringTable.StringTable.LookupString(77326) Then
                If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

                    ' The RadioSd group runs from column 0 to column 3, each pair in the order 1
                    ' then 2, so RadioSd alone draws eight rectangles in this mode.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    ' This is the RadioSd half of column 2, shifted by +XPosition/2. For example,
                    ' XPosition 10 gives +5.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If

                    ' The RadioSg group starts at column 1 with the pair in the order 2 then 1.
                    ' Under RadioSgd, columns 1 and 3 are requested by both groups with identical
                    ' arguments, so those rectangles are drawn twice, and this mode makes sixteen
                    ' calls in all.
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    ' This is the RadioSg half of column 2, at -XPosition/2, mirroring the RadioSd
                    ' half. With RadioSgd and XPosition 10, the two halves land at -5 and +5.
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    ' Column 4 appears only in the RadioSg group in this mode. The pair that
                    ' starts here ends the method's drawing calls.
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureMarkRectangle(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    End If
                End If
            End If
        End If
    End Sub

End Module
End Namespace
