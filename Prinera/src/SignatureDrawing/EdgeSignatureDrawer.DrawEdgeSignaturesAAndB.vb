' Draws edge signature stripes by calling DrawSignatureStripe up to eight times, depending on
' settings read straight from the Znaczniki_Sygnatura and Form_Glowna forms. Nothing is returned;
' all output comes from those calls. Both public subs have identical bodies. Each first checks the
' sb_SygnaturaNaKrawedzi switch, then the selected brand symbol (BrandB or BrandC), then whether
' RadioSg or RadioSgd is checked. They then make the same fixed sequence of stripe calls. The
' parameters d and e, the SignatureSource and two 0.0F values are passed to every call unchanged.
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

    ''' <summary>
    ''' Reads only form state and its own two parameters, forwarding d and e untouched to each
    ''' DrawSignatureStripe call. So the set of stripes drawn depends entirely on the switch, brand
    ''' and radio settings at the moment of the call.
    ''' </summary>
    Public Sub DrawEdgeSignaturesB(ByVal d As Integer, ByVal e As Integer)
        ' Master gate: when this switch's Value is not True, the sub returns without drawing
        ' anything, whatever the brand or radio settings are.
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

            ' Compares the Symbol of rm_Marki with BrandB's Symbol. This is a separate If rather
            ' than ElseIf, so the BrandC check below still runs afterwards.
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then

                ' Either radio option enables the call. VB's Or is not short-circuiting, so both
                ' Checked values are read every time. The same test is repeated before each of the
                ' eight calls, so with unchanged form state they all run or none do.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    ' The eight calls follow one pattern. The third argument goes 1, 2, 3, 4. The
                    ' fifth is True for 1 and 3 and False for 2 and 4. The fourth is 0 for the
                    ' first four calls and 2 for the last four.
                    DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If

                ' Second round: the same four third-argument values and True/False flags as above,
                ' now with 2 as the fourth argument. Calls run in order 1, 2, 3, 4.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If

            End If

            ' The BrandC block makes exactly the same eight calls as the BrandB block. Because
            ' both checks are independent Ifs, a brand symbol equal to both BrandB and BrandC
            ' would draw all sixteen calls, each stripe twice.
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then

                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If

                ' Repeats the fourth-argument-2 round for BrandC, with arguments identical to the
                ' BrandB block's second round.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Same body as DrawEdgeSignaturesB, making the same calls in the same order with the same
    ''' arguments. The two subs do not share code, so a change to one must be copied to the other to
    ''' keep them matching.
    ''' </summary>
    Public Sub DrawEdgeSignaturesA(ByVal d As Integer, ByVal e As Integer)
        ' Same master switch as in DrawEdgeSignaturesB: unless Value is True, no stripe is drawn.
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

            ' BrandB block. Example: with the switch True, the BrandB symbol selected and RadioSgd
            ' checked, the calls are (1,0,True), (2,0,False), (3,0,True), (4,0,False), (1,2,True),
            ' (2,2,False), (3,2,True), (4,2,False).
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then

                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If

                ' Fourth argument changes from 0 to 2 for this second group of four calls.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If

            End If

            ' Independent BrandC check, evaluated even when the BrandB block above has already
            ' drawn.
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then

                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If

                ' Last four BrandC calls, with fourth argument 2, in the same True/False
                ' alternation as every other group.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If

            End If

        End If
    End Sub

End Module
End Namespace
