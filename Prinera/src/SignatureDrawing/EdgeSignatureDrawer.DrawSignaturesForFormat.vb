
' Decides which glue strips and signature marks to place for a sheet format given as the string
' "A1", "A2" or "A3". Each placement is handed to DrawGlueStrip, DrawSignatureMark or
' AddSignatureMarks, which do the drawing. Glue strips are placed first, whatever the settings. A
' switch on the Znaczniki_Sygnatura form then picks one of two mark layouts, and three radio
' buttons on that form filter the second layout. The output therefore depends on the current
' control values of the form instance reached through My.Forms at the moment of the call.
Namespace SignatureDrawing
    Partial Module EdgeSignatureDrawer

        ''' <summary>
        ''' signatureIndex and signatureCount are passed unchanged to every mark call, and the two 0
        ''' arguments are identical in all of them. Only the coordinate pair, the Boolean flag and
        ''' the rotation differ from call to call. Any format string other than the three exact
        ''' matches produces no calls. Under the default Option Compare Binary, "a1" does not match
        ''' "A1".
        ''' </summary>
        Public Sub DrawSignaturesForFormat(signatureIndex As Int32, signatureCount As Int32, format As String)
            ' Each larger format keeps the smaller format's strips and adds more. A1 has (3,2), A2
            ' adds (3,1), and A3 adds (1,1) and (1,2), giving one, two and four strips.
            If format = "A1" Then
                DrawGlueStrip(3, 2, 0)
            End If

            If format = "A2" Then
                DrawGlueStrip(3, 1, 0)
                DrawGlueStrip(3, 2, 0)
            End If

            If format = "A3" Then
                DrawGlueStrip(3, 1, 0)
                DrawGlueStrip(1, 1, 0)
                DrawGlueStrip(1, 2, 0)
                DrawGlueStrip(3, 2, 0)
            End If

            ' With the switch off, each glue strip gets one mark at the same coordinate pair.
            ' Pairs whose second value is 1 get flag False and rotation 90, and pairs whose second
            ' value is 2 get True and 270. For A3 the calls are therefore (3,1,F,90), (1,1,F,90),
            ' (1,2,T,270) and (3,2,T,270).
            If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                ' A1 gets a single mark, at (3,2), matching its only glue strip.
                If format = "A1" Then DrawSignatureMark(signatureIndex, signatureCount, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If format = "A2" Then
                    DrawSignatureMark(signatureIndex, signatureCount, 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    DrawSignatureMark(signatureIndex, signatureCount, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If format = "A3" Then
                    DrawSignatureMark(signatureIndex, signatureCount, 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    DrawSignatureMark(signatureIndex, signatureCount, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    DrawSignatureMark(signatureIndex, signatureCount, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    DrawSignatureMark(signatureIndex, signatureCount, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
            End If


            ' This test is the negation of the one above, so for a given switch value only one of
            ' the two layouts produces marks.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                If format = "A1" Then
                    ' Calls whose second value is 1 depend on RadioSd or RadioSgd, while those
                    ' with second value 0 or 2 depend on RadioSg or RadioSgd, so RadioSgd enables
                    ' both groups. Or evaluates both operands, which here only means reading two
                    ' Checked properties. For A1 this group has only the first values 3 and 4,
                    ' both at rotation 180.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)

                    'teraz sygnatura na awersie
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    ' Second values 0 and 2 each take first values 1 to 4, with flag True on 1 and
                    ' 3 and False on 2 and 4. Second value 0 uses rotation 0 and second value 2
                    ' uses 180. For A1: RadioSgd gives 2 + 8 = 10 calls, RadioSg alone gives 8,
                    ' RadioSd alone gives 2, and none of the three checked gives none.
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)

                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If

                If format = "A2" Then
                    ' A2 fills all four first values with second value 1. The rotations run 180,
                    ' 0, 0, 180 from 1 to 4, so the outer two face the opposite way to the inner
                    ' two.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)

                    ' These eight calls are identical to the A1 ones; only the second-value-1
                    ' group differs between formats.
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)

                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If

                If format = "A3" Then
                    ' A3 alternates rotations as 0, 180, 0, 180 for first values 1 to 4, so
                    ' rotation 0 always pairs with flag True and 180 with False.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)

                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)

                    ' With RadioSgd checked, every format gets these 8 calls plus 2 second-value-1
                    ' calls for A1 or 4 for A2 and A3.
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(signatureIndex, signatureCount, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
            End If

        End Sub

    End Module
End Namespace
