' Draws the strips and signature marks for one sheet, choosing how many of each by which of three
' looked-up strings the layout argument equals. The strip step comes first and calls
' DrawStripRectangle in pairs mirrored about zero, using half of
' SettingsExporter.StripHeightLimit. The form's sb_SygnaturaNaKrawedzi value then picks one of two
' mark paths. When it is off, marks go through AddSignatureMarks. When it is on, they go through
' DrawSignatureMark, with each call gated by the RadioSg, RadioSd and RadioSgd buttons. All
' settings are read from the shared My.Forms.Znaczniki_Sygnatura instance and from
' SettingsExporter, so both must hold their values before the call.
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer
    ''' <summary>
    ''' Nothing is returned. d and e are passed unchanged as the first two arguments of every mark
    ''' call, while i only selects the layout. When i equals none of the three looked-up strings, no
    ''' strip and no mark is drawn.
    ''' </summary>
    Public Sub DrawSignature6(ByVal d As Int32, ByVal e As Int32, ByVal i As String)

        ' Each layout check is a separate If rather than an ElseIf, so all three string
        ' comparisons are evaluated, and the looked-up text is fetched again at every comparison.
        ' The first layout draws a single rectangle pair at index 1.
        If i = StringTable.StringTable.LookupString(77252) Then
            ' The third argument is half the limit, negative and then positive. With
            ' StripHeightLimit 40 the two calls pass -20 and 20. VB's / is not integer division,
            ' so 41 would give -20.5 and 20.5 rather than truncating.
            DrawStripRectangle(1, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(1, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
        End If

        ' The second layout repeats the mirrored pair for indices 1 and 2, four rectangles in all,
        ' with both negative offsets drawn before the positive ones.
        If i = StringTable.StringTable.LookupString(77262) Then
            DrawStripRectangle(1, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(2, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)

            DrawStripRectangle(1, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(2, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
        End If
        ' The third layout extends the same pattern to indices 1 through 4, eight rectangles in
        ' all.
        If i = StringTable.StringTable.LookupString(77272) Then
            DrawStripRectangle(1, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(2, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(3, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(4, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)

            DrawStripRectangle(1, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(2, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(3, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(4, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)

        End If


        ' The two mark blocks test the same Value, negated here and plain below, so for one
        ' reading exactly one block adds marks. This block uses AddSignatureMarks with zero for
        ' both offset arguments.
        If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
            ' The first layout adds a single mark at index 1, with rotation 180 and the flag
            ' False.
            If i = StringTable.StringTable.LookupString(77252) Then
                AddSignatureMarks(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If

            ' From the second layout on, marks alternate: odd indices get False and 0 degrees,
            ' even indices get True and 180. Unlike the lone mark of the first layout, index 1
            ' here uses rotation 0.
            If i = StringTable.StringTable.LookupString(77262) Then
                AddSignatureMarks(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                AddSignatureMarks(d, e, 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If

            ' The third layout continues the alternation across four indices, putting 1 and 3 at 0
            ' degrees and 2 and 4 at 180 with the flag True.
            If i = StringTable.StringTable.LookupString(77272) Then
                AddSignatureMarks(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                AddSignatureMarks(d, e, 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                AddSignatureMarks(d, e, 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                AddSignatureMarks(d, e, 4, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
        End If

        ' On the edge path every call goes to DrawSignatureMark, each behind its own radio check.
        ' RadioSgd satisfies both kinds of check, so with it checked every mark of the chosen
        ' layout is drawn. With none of the three buttons checked, nothing is drawn.
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
            If i = StringTable.StringTable.LookupString(77252) Then
                ' Index 1 marks depend on RadioSg or RadioSgd. Each position is drawn twice, once
                ' with second argument 1 and False, and once with 2 and True, both rotated 270. Or
                ' does not short-circuit, so both Checked values are read.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                ' Index 0 and every later group in this layout are gated by RadioSd or RadioSgd
                ' instead.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                'w przypadku czterostronnego składania
                If (SettingsExport.SettingsExporter.XPosition > 0) Then
                    ' With XPosition positive, index 2 gets four marks split to both sides. For
                    ' XPosition 30 they sit at offsets -15 (90 degrees), 15 (270), 15 (270) and
                    ' -15 (90). Each side is drawn once with 1 and False and once with 2 and True.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If
                Else
                    ' Otherwise only two index 2 marks are drawn, with the rotations swapped
                    ' relative to the first pair above. XPosition 0 puts both at offset 0.
                    ' XPosition -10 gives offsets 5 and -5.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If
                End If
                ' Index 4 closes the edge set, with both copies rotated 90, the opposite of index
                ' 0's 270.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark(d, e, 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
            End If

            ' The second layout draws exactly the same edge marks as the first, so in edge mode
            ' the two differ only in their strip rectangles.
            If i = StringTable.StringTable.LookupString(77262) Then
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                'w przypadku czterostronnego składania
                If (SettingsExport.SettingsExporter.XPosition > 0) Then
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If
                Else
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark(d, e, 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
            End If

            ' The third layout follows the same sequence, with an extra index 3 group after index
            ' 1.
            If i = StringTable.StringTable.LookupString(77272) Then
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                ' Index 3 is gated like index 1, by RadioSg or RadioSgd, and uses the same 270
                ' rotation and the same 1/False, 2/True pairing.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark(d, e, 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                'w przypadku czterostronnego składania
                If (SettingsExport.SettingsExporter.XPosition > 0) Then
                    ' The index 2 split by XPosition, including its offsets and rotations, matches
                    ' the first two layouts.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If
                Else
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If
                End If
                ' Index 4 marks are again drawn last, after the index 2 group, both rotated 90.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark(d, e, 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
            End If

        End If

    End Sub


End Module
End Namespace
