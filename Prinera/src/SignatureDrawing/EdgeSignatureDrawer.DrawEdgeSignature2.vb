' Draws strip rectangles and then signature marks for one signature. What is drawn depends on a
' layout mode string and on controls of the Znaczniki_Sygnatura form. The single method first
' makes DrawStripRectangle calls, chosen by which of three string-table entries layoutMode
' matches. It then draws marks through one of two paths selected by sb_SygnaturaNaKrawedzi:
' AddSignatureMarks or DrawSignatureMark. Offsets come from SettingsExporter.StripHeightLimit and
' SettingsExporter.XPosition, read again at each call. Radio buttons on the form further filter
' the DrawSignatureMark calls. The three layout tests are separate If blocks rather than ElseIf,
' so two entries resolving to the same text would run both blocks.
Imports PrineraLicenseService
Imports Infralution.Licensing.Forms
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.Editors
Imports DevComponents.DotNetBar.SuperGrid.Style
Imports DevComponents.DotNetBar
Imports O2S.Components.PDFRender4NET
Imports SettingsExport
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer


    ''' <summary>
    ''' rysowanie zanaczników do sprawdzania orientacji i poprawności odwzorowania stron
    ''' </summary>
    ''' <param name="signatureNumber">Numer sygnatury, przekazywany do AddSignatureMarks</param>
    ''' <param name="signatureCount">Liczba sygnatur, przekazywana do AddSignatureMarks</param>
    Public Sub DrawEdgeSignature2(ByVal signatureNumber As Integer, ByVal signatureCount As Integer, ByVal layoutMode As String)
        'Przypadek 1-odbite w poziomie i pionie
        If layoutMode = StringTable.StringTable.LookupString(77252) Then

            ' layoutMode must equal one of the three string-table entries exactly. Any other value draws
            ' no strips and no marks. Each strip here is drawn twice, once shifted by minus and
            ' once by plus half of StripHeightLimit. With a limit of 10 the shifts are -5 and 5.
            ' The VB "/" operator yields a Double, so a limit of 7 gives -3.5 and 3.5.
            DrawStripRectangle(2, 1, -SettingsExporter.StripHeightLimit / 2)
            ' The second call mirrors the first with the opposite sign, so the pair is symmetric
            ' about the unshifted position. A limit of zero gives both calls an offset of zero.
            DrawStripRectangle(2, 1, SettingsExporter.StripHeightLimit / 2)

        End If
        'Przypadek 2-odbite tylko w pionie
        If layoutMode = StringTable.StringTable.LookupString(77262) Then


            ' Vertical-only mode draws for first arguments 2 and 1, both at the negative
            ' half-limit shift first.
            DrawStripRectangle(2, 1, -SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(1, 1, -SettingsExporter.StripHeightLimit / 2)

            ' The same two first arguments are then drawn at the positive shift, so this mode
            ' makes four calls in all.
            DrawStripRectangle(2, 1, SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(1, 1, SettingsExporter.StripHeightLimit / 2)


        End If
        'Przypadek 3-odbite tylko w poziomie
        If layoutMode = StringTable.StringTable.LookupString(77272) Then

            ' Horizontal-only mode covers first arguments 1 through 4 at the negative shift.
            DrawStripRectangle(1, 1, -SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(2, 1, -SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(3, 1, -SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(4, 1, -SettingsExporter.StripHeightLimit / 2)

            ' With the positive set this gives eight calls. With a limit of 10, each of the four
            ' values gets one strip at -5 and one at 5.
            DrawStripRectangle(1, 1, SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(2, 1, SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(3, 1, SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(4, 1, SettingsExporter.StripHeightLimit / 2)

        End If

        ' The strips above ignore this switch and depend only on layoutMode. Only the marks depend on
        ' it: off uses AddSignatureMarks and on uses DrawSignatureMark. The two blocks test
        ' opposite values of the switch. All settings are read from the default instance of
        ' Znaczniki_Sygnatura at each test, so the form's current state decides what is drawn.
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then

            'Przypadek 1-odbite w poziomie i pionie
            If layoutMode = StringTable.StringTable.LookupString(77252) Then
                ' signatureNumber and signatureCount are passed in parentheses, so even if the parameter were ByRef the
                ' callee gets a copy and cannot change them here. In this branch the True flag
                ' always goes with rotation 180 and False with rotation 0. Edges 2 and 4 get the
                ' rotated form, edges 1 and 3 the upright one.
                AddSignatureMarks((signatureNumber), (signatureCount), 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)

            End If
            'Przypadek 2-odbite tylko w pionie
            If layoutMode = StringTable.StringTable.LookupString(77262) Then


                ' Same arguments as the single call of the previous mode.
                AddSignatureMarks((signatureNumber), (signatureCount), 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)

                ' This adds the upright form for 1, so vertical-only mode places two marks.
                AddSignatureMarks((signatureNumber), (signatureCount), 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)

            End If
            'Przypadek 3-odbite tylko w poziomie
            If layoutMode = StringTable.StringTable.LookupString(77272) Then

                ' Horizontal-only mode makes four calls, one for each value 1 to 4, alternating
                ' upright and rotated. Only the first numeric argument and the flag and rotation
                ' pair vary; the second argument stays 1 and both offsets stay 0.
                AddSignatureMarks((signatureNumber), (signatureCount), 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)

                ' The calls for 2 and 4 are the same as the rotated calls of the other two modes.
                AddSignatureMarks((signatureNumber), (signatureCount), 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                AddSignatureMarks((signatureNumber), (signatureCount), 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                AddSignatureMarks((signatureNumber), (signatureCount), 4, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)

            End If
        End If

        ''''teksty na krawedziach
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then


            'Przypadek 1-odbite w poziomie i pionie
            If layoutMode = StringTable.StringTable.LookupString(77252) Then


                ' Two radio tests gate the edge texts. RadioSg enables the calls whose third
                ' argument is 1, and also 3 in horizontal-only mode. RadioSd enables those with 0,
                ' 2 and 4, and RadioSgd enables both sets. If none of the three is checked,
                ' nothing is drawn here even though the switch is on. VB's Or does not
                ' short-circuit, so both Checked properties are read each time.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    ' Every DrawSignatureMark call pairs a fourth argument of 1 with False and 2
                    ' with True. For third arguments 0, 1, 3 and 4, the two calls of a pair differ
                    ' only in that argument and the flag.
                    DrawSignatureMark((signatureNumber), (signatureCount), 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark((signatureNumber), (signatureCount), 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)

                End If

                ' Third argument 0 is gated by RadioSd, not RadioSg, and shares rotation 270 with
                ' the 1 pair above.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark((signatureNumber), (signatureCount), 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark((signatureNumber), (signatureCount), 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)

                End If

                ' The third-argument-2 marks are the only ones with a horizontal offset. When
                ' XPosition is positive, four calls are made and each fourth-argument value gets a
                ' mark at both -X/2 and +X/2. With XPosition 20, that is -10 rotated 90 and 10
                ' rotated 270. Otherwise only two calls are made, one for each value.
                If SettingsExporter.XPosition > 0 Then

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        ' In this branch a negative offset pairs with rotation 90 and a positive
                        ' one with 270.
                        DrawSignatureMark((signatureNumber), (signatureCount), 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2, 0, 90)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark((signatureNumber), (signatureCount), 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2, 0, 270)
                    End If


                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        ' These two calls repeat the two above with offsets and rotations swapped
                        ' between the fourth-argument values. Each value therefore ends up at both
                        ' positions.
                        DrawSignatureMark((signatureNumber), (signatureCount), 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2, 0, 270)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark((signatureNumber), (signatureCount), 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2, 0, 90)
                    End If


                Else


                    ' For a zero or negative XPosition, -XPosition/2 is zero or positive and takes
                    ' 270, while XPosition/2 takes 90. The sign-to-rotation rule above still
                    ' holds. With XPosition -10, value 1 sits at 5 rotated 270 and value 2 at -5
                    ' rotated 90. With XPosition 0, both land at offset 0, one rotated each way.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark((signatureNumber), (signatureCount), 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2, 0, 270)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark((signatureNumber), (signatureCount), 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2, 0, 90)
                    End If


                End If


                ' Third argument 4 uses rotation 90, the opposite of the 0, 1 and 3 marks. It is
                ' gated by the same RadioSd or RadioSgd test.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark((signatureNumber), (signatureCount), 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark((signatureNumber), (signatureCount), 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If


            End If
            'Przypadek 2-odbite tylko w pionie
            If layoutMode = StringTable.StringTable.LookupString(77262) Then


                ' Vertical-only mode repeats the first mode's block call for call. The two modes
                ' differ only in the strips and the switch-off marks, so keeping them alike means
                ' editing both blocks.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark((signatureNumber), (signatureCount), 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark((signatureNumber), (signatureCount), 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)

                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark((signatureNumber), (signatureCount), 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark((signatureNumber), (signatureCount), 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)

                End If

                ' Same XPosition split as in the first mode, with identical offsets and rotations.
                If SettingsExporter.XPosition > 0 Then

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark((signatureNumber), (signatureCount), 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2, 0, 90)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark((signatureNumber), (signatureCount), 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2, 0, 270)
                    End If


                    ' As before, these swap positions between the fourth-argument values.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark((signatureNumber), (signatureCount), 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2, 0, 270)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark((signatureNumber), (signatureCount), 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2, 0, 90)
                    End If


                Else


                    ' Non-positive XPosition again yields two marks, with the positive or zero
                    ' offset rotated 270.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark((signatureNumber), (signatureCount), 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2, 0, 270)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark((signatureNumber), (signatureCount), 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2, 0, 90)
                    End If


                End If


                ' Closing pair of the vertical-only block, identical to the first mode's.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark((signatureNumber), (signatureCount), 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark((signatureNumber), (signatureCount), 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If


            End If
            'Przypadek 3-odbite tylko w poziomie
            If layoutMode = StringTable.StringTable.LookupString(77272) Then


                ' Horizontal-only mode is the only one that draws third argument 3. Apart from
                ' that, its block matches the other two modes.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark((signatureNumber), (signatureCount), 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark((signatureNumber), (signatureCount), 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)

                End If
                ' The 3 pair is drawn both ways with rotation 270 and shares the RadioSg test with
                ' the 1 pair. Unchecking RadioSg and RadioSgd drops all four of these calls.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark((signatureNumber), (signatureCount), 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark((signatureNumber), (signatureCount), 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)

                End If

                ' The 0 pair stays under the RadioSd test even in this mode.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark((signatureNumber), (signatureCount), 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark((signatureNumber), (signatureCount), 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)

                End If

                ' Here too, only the third-argument-2 marks take the XPosition offsets, split into
                ' four or two calls by the same rule.
                If SettingsExporter.XPosition > 0 Then

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark((signatureNumber), (signatureCount), 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2, 0, 90)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark((signatureNumber), (signatureCount), 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2, 0, 270)
                    End If


                    ' Swapped-position repeats, as in the other modes.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark((signatureNumber), (signatureCount), 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2, 0, 270)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark((signatureNumber), (signatureCount), 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2, 0, 90)
                    End If


                Else


                    ' With XPosition 0, these two calls overlap at offset zero in opposite
                    ' rotations.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark((signatureNumber), (signatureCount), 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2, 0, 270)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark((signatureNumber), (signatureCount), 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2, 0, 90)
                    End If


                End If


                ' With RadioSgd checked, horizontal-only mode makes 12 or 10 calls depending on
                ' XPosition, and the other two modes make 10 or 8.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark((signatureNumber), (signatureCount), 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
                ' Last call of the method. There is no return value; all output comes from the
                ' drawing calls themselves.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMark((signatureNumber), (signatureCount), 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If


            End If
            'teksty na krawedziach
        End If

    End Sub

End Module
End Namespace
