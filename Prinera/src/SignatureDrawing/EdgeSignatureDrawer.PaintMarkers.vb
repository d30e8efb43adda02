' Paints the markers for one signature layout named by i. For each of three recognised layouts it
' first places glue strips at fixed integer slot pairs, then adds signature marks. The
' sb_SygnaturaNaKrawedzi switch on the Znaczniki_Sygnatura form chooses the marking routine:
' DrawSignatureMark at the glue-strip slots, or AddSignatureMarks over first numbers 1 to 4 and
' second numbers 0 to 2, filtered by the RadioSg, RadioSd and RadioSgd buttons. The arguments d
' and e pass unchanged to every mark call and never to the glue strips. The form's settings are
' read at call time, so they decide the output of each call.
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer
    ''' <summary>
    ''' The layout name in i is compared with = against three literals. Any other value, including
    ''' Nothing, matches none of them, and the call then draws nothing. Glue strips are always
    ''' requested before any marks for the same layout.
    ''' </summary>
    Public Sub PaintMarkers(ByVal d As Integer, ByVal e As Integer, ByVal i As String)

        ' Glue strips are drawn whatever the edge switch says. Krzyżyki uses slot (3,1), XXXX adds
        ' (3,2), and XXXXXX uses (3,1), (1,1), (1,2) and (3,2). The non-edge mark block below
        ' reuses exactly these slots.
        If i = "Krzyżyki" Then
            DrawGlueStrip(3, 1, 0F)
        End If
        If i = "XXXX" Then
            DrawGlueStrip(3, 1, 0F)
            DrawGlueStrip(3, 2, 0F)
        End If
        If i = "XXXXXX" Then
            DrawGlueStrip(3, 1, 0F)
            DrawGlueStrip(1, 1, 0F)
            DrawGlueStrip(1, 2, 0F)
            DrawGlueStrip(3, 2, 0F)
        End If

        ' In non-edge mode there is one DrawSignatureMark per glue-strip slot. Slots whose second
        ' number is 1 get True and 270, and slots whose second number is 2 get False and 90, so
        ' XXXXXX yields two of each.
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
            If i = "Krzyżyki" Then
                DrawSignatureMark(d, e, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 270)
            End If
            If i = "XXXX" Then
                DrawSignatureMark(d, e, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 270)
                DrawSignatureMark(d, e, 3, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 90)
            End If
            If i = "XXXXXX" Then
                DrawSignatureMark(d, e, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 270)
                DrawSignatureMark(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 270)
                DrawSignatureMark(d, e, 1, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 90)
                DrawSignatureMark(d, e, 3, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 90)
            End If
        End If

        ' In edge mode every mark goes through AddSignatureMarks, and each call is guarded by
        ' radio buttons. RadioSgd enables both guard groups. RadioSg enables only the calls whose
        ' second number is 1, and RadioSd only those whose second number is 0 or 2. With none of
        ' the three checked, nothing is added. In every layout the boolean is True for odd first
        ' numbers and False for even ones.
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
            If i = "Krzyżyki" Then
                ' Krzyżyki adds only slots 3 and 4 where the second number is 1, both with last
                ' argument 0. With RadioSgd checked, this layout makes 2 + 8 = 10
                ' AddSignatureMarks calls; with RadioSd alone it makes 8.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If

                ' The eight Sd-guarded calls cover first numbers 1 to 4 with second number 0 and
                ' last argument 0. They then cover the same four with second number 2 and last
                ' argument 180. This block is repeated unchanged in all three layouts.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
            End If

            ' XXXX fills all four first numbers where the second number is 1, not Krzyżyki's two.
            ' With RadioSg alone it makes exactly four calls: (1,1,True,0), (2,1,False,180),
            ' (3,1,True,180), (4,1,False,0). These follow the glue strips at (3,1) and (3,2).
            If i = "XXXX" Then
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                ' From here the XXXX calls are identical to the Krzyżyki Sd group. Changing what
                ' rows 0 or 2 receive therefore means editing all three copies.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
            End If

            ' XXXXXX uses the same four slots as XXXX where the second number is 1, but it swaps
            ' the last arguments on slots 1 and 2. That gives 180, 0, 180, 0 against XXXX's 0,
            ' 180, 180, 0.
            If i = "XXXXXX" Then
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                ' Rows 0 and 2 again match the other two layouts. With RadioSgd checked, XXXXXX
                ' makes 4 + 8 = 12 AddSignatureMarks calls, on top of the four glue strips drawn
                ' earlier.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If

                ' The calls with second number 2 close the grid, all with last argument 180, the
                ' same as the matching block in Krzyżyki and XXXX.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If

            End If
        End If

    End Sub

End Module
End Namespace
