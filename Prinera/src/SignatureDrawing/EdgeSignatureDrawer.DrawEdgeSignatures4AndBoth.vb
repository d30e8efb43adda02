' Draws signature stripes along the edges by calling DrawSignatureStripe with fixed argument sets
' and passing the caller's d and e through unchanged. Each method is gated in three layers. First
' comes the sb_SygnaturaNaKrawedzi switch on Znaczniki_Sygnatura. Next comes the brand symbol
' selected in Form_Glowna.rm_Marki. Last, each call is checked against the RadioSg and RadioSgd
' buttons. All of this state is read live from the default form instances through My.Forms, so the
' result depends on the controls' values at call time. The two public methods make the same calls
' in the same order.
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

    ''' <summary>
    ''' d and e are never modified and go unchanged into every DrawSignatureStripe call. With the
    ''' switch on, BrandB selected and RadioSg checked, the method makes eight calls. When neither
    ''' brand symbol matches, or neither radio button is checked, it draws nothing.
    ''' </summary>
    Public Sub DrawEdgeSignatures4(ByVal d As Integer, ByVal e As Integer)

        ' The edge switch is the master gate: when its Value is False, none of the conditions
        ' below is read and no stripe is drawn.
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then Exit Sub


        ' The brand blocks are two separate If statements rather than If/ElseIf, so each is tested
        ' against the current rm_Marki symbol on its own; if BrandB and BrandC both carried the
        ' selected symbol, both blocks would run and sixteen stripes would be drawn.
        If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then


            ' Each call repeats the same guard and re-reads both radio buttons from the form. VB's
            ' Or evaluates both operands, and the stripe is drawn when either button is checked;
            ' for example, RadioSg False with RadioSgd True still draws.
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                ' This first group passes 0 as the fourth argument. The third argument steps 1, 2,
                ' 3, 4 while the Boolean alternates True, False, True, False, so odd values get
                ' True and even values get False.
                DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If

            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If

            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If

            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If


            ' The second group repeats the same 1 to 4 sequence and Boolean pattern with 2 as the
            ' fourth argument; reordering or dropping a call changes which stripes are drawn and
            ' in what order.
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If

            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If

            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If

            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If
        End If
        ' BrandC draws exactly the same eight argument sets as BrandB, but as a separate copy, so
        ' a change to one brand's pattern does not carry over to the other block.
        If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If

            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If

            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If

            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If


            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If

            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If

            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If

            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Makes the same gating checks and DrawSignatureStripe calls as DrawEdgeSignatures4, in the
    ''' same order; the two are independent copies, so an edit to one leaves the other unchanged.
    ''' </summary>
    Public Sub DrawEdgeSignaturesBoth(ByVal d As Integer, ByVal e As Integer)

        ' Returns at once when the edge switch is off, before the brand or radio controls are
        ' read.
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then Exit Sub


        ' Runs only when the BrandB symbol matches the selection; otherwise control falls through
        ' to the BrandC test.
        If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If

            ' The second group again passes 2 as the fourth argument, with the same 1 to 4
            ' sequence and alternating Boolean.
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If
        End If
        ' Tested even after the BrandB block has run, just as in DrawEdgeSignatures4.
        If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If

            ' Same closing group as the other brand; the trailing 0F, 0F arguments and the
            ' SignatureSource argument are the same in every call in this file.
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureStripe(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If
        End If
    End Sub



End Module
End Namespace
