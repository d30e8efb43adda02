' Draws the glue strips and signature marks for one of three layouts, picked by comparing the text
' argument against three string table entries. Glue strips come first and do not depend on any
' form control. After them, the boolean sb_SygnaturaNaKrawedzi on the Znaczniki_Sygnatura form
' picks one of two marking paths. When it is false, marks are drawn with DrawSignatureMark at
' quarter-turn angles. When it is true, marks are queued with AddSignatureMarks at half-turn or
' zero angles, and the radio buttons on that form decide which rows are filled.
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

    ''' <summary>
    ''' d and e are passed unchanged to every mark call; i only selects the layout. If i matches
    ''' none of the three looked-up strings, nothing is drawn.
    ''' </summary>
    Public Sub DrawSignature3(ByVal d As Integer, ByVal e As Integer, ByVal i As String)

        ' These checks are separate Ifs rather than ElseIf, so any matching block runs and the
        ' rest are still tested. Every glue strip call passes 0F as its third argument.
        If i = StringTable.StringTable.LookupString(77252) Then
            DrawGlueStrip(1, 2, 0F)
        End If
        If i = StringTable.StringTable.LookupString(77262) Then
            DrawGlueStrip(1, 1, 0F)
            DrawGlueStrip(1, 2, 0F)
        End If
        ' This layout is the only one that adds glue strips with a first argument of 3, giving
        ' four strips against one or two in the other layouts.
        If i = StringTable.StringTable.LookupString(77272) Then
            DrawGlueStrip(3, 1, 0F)
            DrawGlueStrip(1, 1, 0F)

            DrawGlueStrip(1, 2, 0F)
            DrawGlueStrip(3, 2, 0F)
        End If


        ' The two branches test the same Value once negated and once as is, so exactly one of them
        ' runs per call. That holds unless the value changes between the two reads.
        If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
            If i = StringTable.StringTable.LookupString(77252) Then
                DrawSignatureMark(d, e, 1, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 90)
            End If

            If i = StringTable.StringTable.LookupString(77262) Then
                ' The boolean argument is True for the first-position mark of the pair and False
                ' for the second. The edge branch follows the same alternation.
                DrawSignatureMark(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 90)
                DrawSignatureMark(d, e, 1, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 90)
            End If

            If i = StringTable.StringTable.LookupString(77272) Then
                ' Only this layout uses 270 degrees, and only for the two marks whose boolean is
                ' True. The False marks stay at 90.
                DrawSignatureMark(d, e, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 270)

                DrawSignatureMark(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 270)
                DrawSignatureMark(d, e, 1, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 90)

                DrawSignatureMark(d, e, 3, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 90)
            End If
        End If

        ' Rows are chosen by the radio buttons. Row 1 is filled when RadioSg or RadioSgd is
        ' checked, while rows 0 and 2 are filled when RadioSd or RadioSgd is checked. So RadioSgd
        ' enables all three rows.
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
            If i = StringTable.StringTable.LookupString(77252) Then

                ' In this layout row 1 gets only positions 1 and 2, both at 180 degrees, whereas
                ' the other two layouts put four marks on row 1.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                    AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If

                ' This block and the next test the identical condition, so rows 0 and 2 always
                ' appear together. Row 0 marks use 0 degrees and row 2 marks use 180.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                    AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)

                    AddSignatureMarks(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                    AddSignatureMarks(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                    AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)

                    AddSignatureMarks(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                    AddSignatureMarks(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
            End If

            If i = StringTable.StringTable.LookupString(77262) Then

                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    ' For example, with i matching this layout and RadioSgd checked, this call
                    ' queues 12 marks. Row 1 gets angles 180, 0, 0, 180 across positions 1 to 4,
                    ' row 0 gets all 0, and row 2 gets all 180.
                    AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                    AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)

                    AddSignatureMarks(d, e, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                    AddSignatureMarks(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                    AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)

                    AddSignatureMarks(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                    AddSignatureMarks(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                    AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)

                    AddSignatureMarks(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                    AddSignatureMarks(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
            End If

            ' The edge-branch calls here match the previous layout call for call. In this branch
            ' the two layouts differ only in their glue strips.
            If i = StringTable.StringTable.LookupString(77272) Then

                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                    AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)

                    AddSignatureMarks(d, e, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                    AddSignatureMarks(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)

                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                    AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)

                    AddSignatureMarks(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                    AddSignatureMarks(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)

                End If

                ' Position order and the alternating True/False pattern follow rows 0 and 1. This
                ' keeps odd positions True and even positions False in every row.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                    AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)

                    AddSignatureMarks(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                    AddSignatureMarks(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)

                End If
            End If
        End If

    End Sub


End Module
End Namespace
