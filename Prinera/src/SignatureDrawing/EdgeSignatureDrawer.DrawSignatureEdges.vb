' Draws signature marks along sheet edges by reading settings directly from the
' Znaczniki_Sygnatura form and making a fixed series of DrawSignatureMarkRectangle calls. Nothing
' is drawn unless the layout mode matches a looked-up string and the form's edge toggle is on. Two
' radio-button groups choose which calls run: RadioSd selects one set of positions, RadioSg
' another, and RadioSgd selects both. Every call forwards d and e unchanged, together with the
' form's SignatureSource.
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer
    ''' <summary>
    ''' d and e pass untouched into every drawing call, and the sub keeps no state of its own, so it
    ''' reads the form afresh on each call.
    ''' </summary>
    Public Sub DrawSignatureEdges(ByVal d As Int32, ByVal e As Int32)

        'Warunek gdy sygnatura umieszczona w naddatku każdego arkusza
        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(77282) Then
            ' With the edge toggle off, no marks are drawn even in the matching mode.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

                ' The first group, active for RadioSd or RadioSgd, covers first indices 0 to 2,
                ' and its condition is checked again before each call.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    ' A second argument of 1 is always paired with False, and a second argument of
                    ' 2 with True, while the two trailing floats are always zero here.
                    DrawSignatureMarkRectangle(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMarkRectangle(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMarkRectangle(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMarkRectangle(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMarkRectangle(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMarkRectangle(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If

                ' The second group, active for RadioSg or RadioSgd, covers first indices 1 to 3,
                ' one step on from the first group.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMarkRectangle(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMarkRectangle(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMarkRectangle(d, e, 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If

                ' These calls repeat indices 1 to 3 with the 2/True pairing, matching the 1/False
                ' calls above.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMarkRectangle(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMarkRectangle(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMarkRectangle(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If

            End If
        End If

    End Sub

End Module
End Namespace
