
' Draws edge signature stripes when the edge-signature switch on the Znaczniki_Sygnatura form is
' on and the brand selected in rm_Marki on Form_Glowna matches BrandB or BrandC. Each matching
' brand issues eight DrawSignatureStripe calls, constituents 1 to 4 at column 0 and then 1 to 4 at
' column 2. The module keeps no state of its own: every decision is read from the forms at call
' time.
Namespace SignatureDrawing
Partial Friend Module EdgeSignatureDrawer

    ''' <summary>
    ''' d and e are passed unchanged to every DrawSignatureStripe call, so their meaning is set by
    ''' that routine and by the caller, not here.
    ''' </summary>
    Public Sub DrawEdgeSignatures(d As Integer, e As Integer)

        ' This is the master switch. When it is off, nothing is drawn for any brand, and the radio
        ' buttons are never read.
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

            ' BrandB and BrandC each have their own block. The two blocks make identical calls, so
            ' a change to the stripe layout must be made in both.
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                ' Stripes are drawn only in the Sg or Sgd mode. The same test is repeated before
                ' each call, and VB's Or evaluates both operands every time. For example, if only
                ' RadioSgd is checked, all eight calls still run.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    ' The boolean argument alternates with the constituent number: True for 1 and
                    ' 3, False for 2 and 4. The last two arguments are always 0 in this file.
                    DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0) '1 konstytuant! 1 - refleks, 0 - slup
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0) '2 konstytuant! 2 - konterefleks, 0 - slup
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0) '3 konstytuant! 3 - refleks, 0 - slup
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0) '4 konstytuant! 4 - konterefleks, 0 - slup
                End If
                'DRUGI SLUP
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    ' The second column repeats the first column's four calls with the column
                    ' argument set to 2 instead of 0. The order stays 1, 2, 3, 4, so the stripes
                    ' for column 0 are drawn before those for column 2.
                    DrawSignatureStripe(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0) '1 konstytuant! 1 - refleks, 2 - slup
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0) '2 konstytuant! 2 - konterefleks, 2 - slup
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0) '3 konstytuant! 3 - refleks, 2 - slup
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0) '4 konstytuant! 4 - konterefleks, 2 - slup
                End If
            End If

            ' This block is reached independently of the BrandB block above. It is a separate If,
            ' not an ElseIf.
            If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0) '1 konstytuant! 1 - refleks, 0 - slup
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0) '2 konstytuant! 2 - konterefleks, 0 - slup
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0) '3 konstytuant! 3 - refleks, 0 - slup
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0) '4 konstytuant! 4 - konterefleks, 0 - slup
                End If
                'DRUGI SLUP
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0) '1 konstytuant! 1 - refleks, 2 - slup
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0) '2 konstytuant! 2 - konterefleks, 2 - slup
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0) '3 konstytuant! 3 - refleks, 2 - slup
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    ' This is the last of the eight calls. If neither brand matches, the switch on
                    ' its own draws nothing.
                    DrawSignatureStripe(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0) '4 konstytuant! 4 - konterefleks, 2 - slup
                End If
            End If
        End If

    End Sub

End Module
End Namespace
