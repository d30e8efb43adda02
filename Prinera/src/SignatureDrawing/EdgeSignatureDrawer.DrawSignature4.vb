' Places glue strips and signature marks for one signature according to a fold-type code. Glue
' strips come first for the recognised codes. Then the sb_SygnaturaNaKrawedzi flag on the
' Znaczniki_Sygnatura form chooses the marking path: DrawSignatureMark when it is not set,
' AddSignatureMarks when it is. In the edge path, the radio buttons RadioSd, RadioSg and RadioSgd
' decide which positions get marks. Every call gets signatureNumber and signatureCount unchanged
' plus the form's SignatureSource, and the only settings this method reads are on that form.
Namespace SignatureDrawing
    Partial Module EdgeSignatureDrawer
        ''' <summary>
        ''' Draws glue strips and signature marks for the given signature number and count. Only "GOY", "GOW"
        ''' and "GOWZ" draw anything; any other foldType, including an empty string, leaves the
        ''' sheet unchanged.
        ''' </summary>
        Public Sub DrawSignature4(signatureNumber As Int32, signatureCount As Int32, foldType As String)
            'Grzbiety____________
            If foldType = "GOY" Then
                ' GOY draws a single strip at (3, 2). The non-edge marking section below reuses
                ' exactly the position pairs drawn here for each fold type, so edit the strip and
                ' mark calls together.
                DrawGlueStrip(3, 2, 0)
            End If
            ' The three blocks are separate If statements, not ElseIf, but foldType can equal only
            ' one literal at a time, so at most one of them runs. GOY gives one strip, GOW two,
            ' GOWZ four.
            If foldType = "GOW" Then
                DrawGlueStrip(3, 1, 0)
                DrawGlueStrip(3, 2, 0)
            End If
            ' GOWZ adds the (1, 1) and (1, 2) strips to the two column-3 strips used by GOW. The
            ' four calls are in the same order as the four GOWZ mark calls further down.
            If foldType = "GOWZ" Then
                DrawGlueStrip(3, 1, 0)
                DrawGlueStrip(1, 1, 0)
                DrawGlueStrip(1, 2, 0)
                DrawGlueStrip(3, 2, 0)
            End If
            ' My.Forms.Znaczniki_Sygnatura refers to the default form instance, which VB creates
            ' on first access if it does not exist yet. The same flag is read again before the
            ' edge section, with the opposite condition.
            If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                If foldType = "GOY" Then
                    ' In this section each mark uses the same position pair as a strip drawn
                    ' above, and the second coordinate fixes the other arguments: row 1 gets False
                    ' and rotation 90, row 2 gets True and rotation 270. Example: GOY has only the
                    ' (3, 2) strip, so it gets one mark with True and 270.
                    DrawSignatureMark(signatureNumber, signatureCount, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270) 'Grzbiety
                End If
                If foldType = "GOW" Then
                    ' GOW follows its two strips: (3, 1) with False and 90, then (3, 2) with True
                    ' and 270.
                    DrawSignatureMark(signatureNumber, signatureCount, 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90) 'Grzbiety
                    DrawSignatureMark(signatureNumber, signatureCount, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270) 'Grzbiety
                End If
                If foldType = "GOWZ" Then
                    ' GOWZ follows all four strips in order under the same row rule, so two marks
                    ' are rotated 90 and two 270.
                    DrawSignatureMark(signatureNumber, signatureCount, 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90) 'Grzbiety
                    DrawSignatureMark(signatureNumber, signatureCount, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90) 'Grzbiety
                    DrawSignatureMark(signatureNumber, signatureCount, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270) 'Grzbiety
                    DrawSignatureMark(signatureNumber, signatureCount, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270) 'Grzbiety
                End If
            End If
            'Grzbiety____________
            'JeŻeli Sygnatura na krawdzi
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                ' In the edge section the first argument runs 1 to 4. The Boolean is True for
                ' columns 1 and 3 and False for 2 and 4. Row 0 always uses rotation 0 and row 2
                ' always uses 180. Only the row-1 calls differ between fold types.
                If foldType = "GOY" Then
                    'Góra
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        ' Row-1 calls are gated by RadioSd or RadioSgd, and rows 0 and 2 by
                        ' RadioSg or RadioSgd, so RadioSgd enables every call in a block. With
                        ' none of the three checked, this section adds nothing, although strips
                        ' were already drawn. Or is not short-circuiting, so both Checked
                        ' properties are read each time.
                        AddSignatureMarks(signatureNumber, signatureCount, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(signatureNumber, signatureCount, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        ' The eight RadioSg-gated calls (rows 0 and 2, columns 1 to 4) are the
                        ' same in GOY, GOW and GOWZ. For GOY with RadioSgd checked this gives 2 +
                        ' 8 = 10 calls. With only RadioSd checked, just the two row-1 calls at
                        ' columns 3 and 4 run.
                        AddSignatureMarks(signatureNumber, signatureCount, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(signatureNumber, signatureCount, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(signatureNumber, signatureCount, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(signatureNumber, signatureCount, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        ' Rows 0 and 2 differ only in rotation, 0 against 180, so each column gets
                        ' a pair of marks turned opposite ways.
                        AddSignatureMarks(signatureNumber, signatureCount, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(signatureNumber, signatureCount, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(signatureNumber, signatureCount, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(signatureNumber, signatureCount, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If
                End If
                If foldType = "GOW" Then
                    'Œrodek
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        ' GOW covers all four columns of row 1 with rotations 180, 0, 0, 180 for
                        ' columns 1 to 4. With RadioSgd checked it makes 4 + 8 = 12 calls.
                        AddSignatureMarks(signatureNumber, signatureCount, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(signatureNumber, signatureCount, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(signatureNumber, signatureCount, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(signatureNumber, signatureCount, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(signatureNumber, signatureCount, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(signatureNumber, signatureCount, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(signatureNumber, signatureCount, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(signatureNumber, signatureCount, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(signatureNumber, signatureCount, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(signatureNumber, signatureCount, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(signatureNumber, signatureCount, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(signatureNumber, signatureCount, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If
                End If
                If foldType = "GOWZ" Then
                    'Zak³adka
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        ' GOWZ uses the same twelve positions and Booleans as GOW. Only the row-1
                        ' rotations change, here 0, 180, 0, 180 for columns 1 to 4, so editing one
                        ' block's row 1 does not change the other.
                        AddSignatureMarks(signatureNumber, signatureCount, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(signatureNumber, signatureCount, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(signatureNumber, signatureCount, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(signatureNumber, signatureCount, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        ' These row-0 and row-2 calls repeat those of the other two fold types. A
                        ' change to these positions must be made in all three blocks to keep the
                        ' fold types consistent.
                        AddSignatureMarks(signatureNumber, signatureCount, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(signatureNumber, signatureCount, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(signatureNumber, signatureCount, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(signatureNumber, signatureCount, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(signatureNumber, signatureCount, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(signatureNumber, signatureCount, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(signatureNumber, signatureCount, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        ' The method returns nothing and reports nothing, so a caller cannot tell
                        ' an unrecognised foldType, or a run with no radio button checked, from
                        ' one that placed marks.
                        AddSignatureMarks(signatureNumber, signatureCount, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If
                End If
            End If
        End Sub
    End Module
End Namespace
