' Draws one of three named marker patterns at a position given by two integers, reading every
' setting live from the Znaczniki_Sygnatura form. Glue strips for the chosen pattern are drawn
' first through DrawGlueStrip. The form's sb_SygnaturaNaKrawedzi switch then picks how signature
' marks are placed. When the switch is off, DrawSignatureMark is called once per glue strip; when
' it is on, AddSignatureMarks is called for up to twelve grid positions, filtered by the checked
' radio button. The form's controls must already hold their values when this runs, since nothing
' is cached.
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer
    ''' <summary>
    ''' d and e go only to the signature-mark calls, never to DrawGlueStrip. i is compared by
    ''' equality with "KREJKA", "UP" and "DOWN", so any other value, Nothing included, draws nothing
    ''' at all. The pattern checks are separate Ifs rather than ElseIf, but i can equal at most one
    ''' literal, so at most one branch runs in each section.
    ''' </summary>
    Sub PaintMarkerPattern(ByVal d As Integer, ByVal e As Integer, ByVal i As String)

        ' Glue strips depend only on the pattern, not on the edge switch or the radio buttons, and
        ' every strip passes 0 as its third argument.
        If i = "KREJKA" Then
            DrawGlueStrip(3, 2, 0)
        End If
        ' UP adds the grid pair (1,1) to the single KREJKA strip at (3,2).
        If i = "UP" Then
            DrawGlueStrip(1, 1, 0)
            DrawGlueStrip(3, 2, 0)
        End If
        ' DOWN draws four strips: the two UP pairs, (1,1) and (3,2), plus (3,1) and (1,2).
        If i = "DOWN" Then
            DrawGlueStrip(3, 1, 0)
            DrawGlueStrip(1, 1, 0)
            DrawGlueStrip(1, 2, 0)
            DrawGlueStrip(3, 2, 0)
        End If

        ' In off mode there is one DrawSignatureMark for each glue strip drawn above, at the same
        ' two grid arguments, so marks and strips pair one to one. For example, DOWN gives four
        ' marks at (3,1), (1,1), (1,2) and (3,2).
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
            If i = "KREJKA" Then
                ' In every branch of this block, a second grid argument of 2 goes with False and a
                ' last argument of 90, and a second grid argument of 1 goes with True and 270.
                DrawSignatureMark(d, e, 3, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)

            End If
            If i = "UP" Then
                ' This call matches DrawGlueStrip(1, 1, 0) above. Adding or removing a position in
                ' only one of the two sections breaks the one-to-one pairing between strips and
                ' marks.
                DrawSignatureMark(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                DrawSignatureMark(d, e, 3, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)


            End If
            If i = "DOWN" Then
                DrawSignatureMark(d, e, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                DrawSignatureMark(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                DrawSignatureMark(d, e, 1, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                DrawSignatureMark(d, e, 3, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If
        End If


        ' The switch is compared with False above and with True here, so for a Boolean value
        ' exactly one of the two blocks runs. In this mode each pattern walks the same grid of
        ' twelve positions: first argument 1 to 4, second argument 0, 1 or 2. Odd first arguments
        ' pass True and even ones pass False.
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

            If i = "KREJKA" Then

                ' Calls whose second argument is 1 are gated by RadioSg or RadioSgd; calls with 0
                ' or 2 are gated by RadioSd or RadioSgd. With RadioSgd checked all twelve calls
                ' run. With RadioSg only the four calls in this group run, and with RadioSd the
                ' other eight. With none checked, only the glue strips appear.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    ' For KREJKA, all four calls with second argument 1 pass 180 as the last
                    ' argument.
                    AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If

                ' Calls with second argument 0 pass 0 as the last argument, and calls with second
                ' argument 2 pass 180. These calls are identical in all three patterns, so only
                ' the second-argument-1 group tells KREJKA, UP and DOWN apart in this mode.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
            End If

            ' UP differs from KREJKA only in its first two calls, which pass 0 instead of 180. Its
            ' second-argument-1 group reads 0, 0, 180, 180 for first arguments 1 to 4.
            If i = "UP" Then
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If

                ' These eight calls repeat the KREJKA ones exactly.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
            End If
            ' DOWN alternates the last argument in its second-argument-1 group: 180, 0, 180, 0 for
            ' first arguments 1 to 4. Positions passed True therefore get 180 and positions passed
            ' False get 0.
            If i = "DOWN" Then

                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If


                ' These second-argument-0 and second-argument-2 calls are the same as in the other
                ' two patterns. A change made here leaves the three patterns different unless it
                ' is repeated in the KREJKA and UP branches.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If


                ' The last argument is 180 throughout this group, matching the second-argument-2
                ' calls in the earlier branches.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If

            End If
        End If

    End Sub
End Module
End Namespace
