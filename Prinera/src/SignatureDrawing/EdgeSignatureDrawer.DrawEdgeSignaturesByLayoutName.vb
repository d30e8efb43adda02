' Draws glue strips and signature marks for a sheet whose layout is chosen by a string compared
' against three looked-up strings. DrawEdgeSignatures first draws one, two or four glue strips
' depending on the layout. It then reads the signature-on-edge switch on the Znaczniki_Sygnatura
' form. When the switch is off, it places one DrawSignatureMark at each glue strip's grid
' position; when it is on, it places AddSignatureMarks along the sheet edges, filtered by the
' RadioSd, RadioSg and RadioSgd options. Every mark call receives the form's SignatureSource, and
' d and e pass through unchanged to the mark calls only.
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

    ''' <summary>
    ''' d and e are not read here; they are forwarded to every DrawSignatureMark and
    ''' AddSignatureMarks call and never to DrawGlueStrip. When i matches none of the three
    ''' looked-up strings, every branch is skipped and nothing is drawn. The layout tests are
    ''' separate Ifs rather than ElseIf, so each test is evaluated, and the = comparison follows the
    ''' module's Option Compare setting.
    ''' </summary>
    Public Sub DrawEdgeSignatures(d As Integer, e As Integer, i As String)

        ' Glue strips are drawn first and regardless of the signature mode below, so they still
        ' appear when no edge radio option is checked. The first layout gets a single strip at (1,
        ' 1).
        If i = StringTable.StringTable.LookupString(77252) Then
            DrawGlueStrip(1, 1, 0)
        End If

        ' Second layout: strips at (1, 1) and (1, 2), keeping the first argument and stepping the
        ' second from 1 to 2.
        If i = StringTable.StringTable.LookupString(77262) Then
            DrawGlueStrip(1, 1, 0)
            DrawGlueStrip(1, 2, 0)
        End If

        ' Third layout extends the second with a matching pair at first argument 3, giving four
        ' strips: (3, 1), (1, 1), (1, 2) and (3, 2).
        If i = StringTable.StringTable.LookupString(77272) Then
            DrawGlueStrip(3, 1, 0)
            DrawGlueStrip(1, 1, 0)
            DrawGlueStrip(1, 2, 0)
            DrawGlueStrip(3, 2, 0)
        End If

        ' Single-signature mode places exactly one mark for each glue strip drawn above, reusing
        ' that strip's first two arguments. Adding a strip to a layout therefore needs a matching
        ' DrawSignatureMark call here.
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
            'Pojedyncza sygnatura
            If i = StringTable.StringTable.LookupString(77252) Then
                DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If
            If i = StringTable.StringTable.LookupString(77262) Then
                DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                ' Marks at second argument 2 pass True and rotate 270, while marks at 1 pass False
                ' and rotate 90, so each pair faces opposite ways.
                DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            End If
            If i = StringTable.StringTable.LookupString(77272) Then
                ' The four-strip layout keeps the same pairing: both marks at second argument 1
                ' rotate 90, and both at 2 rotate 270.
                DrawSignatureMark(d, e, 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                DrawSignatureMark(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            End If
        End If
        ' Edge mode. RadioSd gates the calls with second argument 1, RadioSg gates those with 0
        ' and 2, and RadioSgd enables both groups. For the third layout, RadioSgd gives 4 + 8 = 12
        ' AddSignatureMarks calls, RadioSd alone gives 4, RadioSg alone gives 8, and none checked
        ' gives none.
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
            'Sygnatury przy krawedziach arkusza
            If i = StringTable.StringTable.LookupString(77252) Then

                ' In every edge block the boolean argument is True for odd first arguments (1, 3)
                ' and False for even ones (2, 4).
                If (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If

                If (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    ' The first layout has only two marks in the RadioSd group, at first arguments
                    ' 1 and 2, both unrotated. With RadioSgd it therefore makes 2 + 8 = 10 calls.
                    AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If

                ' The RadioSg group is the same eight calls in all three layouts. They cover first
                ' arguments 1 to 4 at second argument 0 with rotation 0, then 1 to 4 at second
                ' argument 2 with rotation 180.
                If (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If

                If (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If

                If (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If

                If (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If

                If (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    ' The row at second argument 2 is turned 180 relative to the row at 0.
                    AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If

                If (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If

                If (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If

                If (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
            End If

            If i = StringTable.StringTable.LookupString(77262) Then
                ' The second layout's RadioSd group covers first arguments 1 to 4 with rotations
                ' 0, 180, 180 and 0, so only the two middle marks are turned around.
                If (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If

                If (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If

                If (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If

                If (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                '----------------------------------------------------
                If (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    ' This repeats the first layout's RadioSg group call for call, so a change to
                    ' edge placement has to be made in each of the three blocks.
                    AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If

                If (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If

                If (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If

                If (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If

                If (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If

                If (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If

                If (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If

                If (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
            End If

            If i = StringTable.StringTable.LookupString(77272) Then
                ' The third layout's RadioSd group alternates rotations 0, 180, 0 and 180 across
                ' first arguments 1 to 4. It differs from the second layout only at positions 3
                ' and 4.
                If (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If

                If (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If

                If (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If

                If (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                '--------------------------------------------------------------------------------------------
                If (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    ' This is again the shared eight-call RadioSg group, identical to those in the
                    ' other two layouts.
                    AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If

                If (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If

                If (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If

                If (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If

                If (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If

                If (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If

                If (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    AddSignatureMarks(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If

                If (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True) Or (My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                    ' This is the last mark placed. Within each block, marks are added in the
                    ' order the calls appear: the RadioSd group first, then row 0, then row 2.
                    AddSignatureMarks(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
            End If
        End If
    End Sub

End Module
End Namespace
