' Draws signature markers, but only when the current layout mode equals one looked-up string. It
' first draws three strip rectangles for indices 3, 2 and 1. The sb_SygnaturaNaKrawedzi switch on
' the Znaczniki_Sygnatura form then picks one of two paths: 180-degree marks, or separate marks at
' 90 and 270 degrees. On the second path, the form's radio buttons choose which angle groups are
' drawn. The d and e arguments are passed unchanged to every call, and all other input is read
' from the form.
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

    Public Sub DrawSignatureMarkers(ByVal d As Integer, ByVal e As Integer)
        ' In any other mode nothing is drawn, not even the strip rectangles.
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(77282) Then
            DrawStripRectangle(3, 1, 0)
            DrawStripRectangle(2, 1, 0)
            DrawStripRectangle(1, 1, 0)
            ' The False and True tests are two separate Ifs, so a Boolean Value runs only one of
            ' the two paths.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
                ' Marks are added in the order 3, 2, 1, the same order as the strip rectangles
                ' above, each with 1, True and a 180-degree angle.
                AddSignatureMarks(d, e, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                AddSignatureMarks(d, e, 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                '------ < Oś czołowa -------
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    ' The 90-degree group runs when RadioSd or RadioSgd is checked. It covers
                    ' indices 1 to 3, first with 1 and False, then with 2 and True, so six marks
                    ' are drawn.
                    DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)

                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)

                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark(d, e, 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)

                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    ' This is the second pass of the 90-degree group, with 2 and True.
                    DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)

                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)

                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)

                End If
                '------ />   Oś czołowa -------

                '------ < Oś tylna -------
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    ' The 270-degree group covers indices 0 to 2 rather than 1 to 3. With RadioSgd
                    ' checked, both groups run, giving twelve DrawSignatureMark calls.
                    DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)

                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)

                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)

                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    ' This is the second pass of the 270-degree group, with 2 and True, for
                    ' indices 0 to 2.
                    DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)

                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)

                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)

                End If
                '------ />   Oś tylna -------
            End If
        End If

    End Sub


End Module
End Namespace
