' Chooses which signature marks to place for four sheet layouts, based on settings read from the
' Znaczniki_Sygnatura form. Each public routine first calls DrawGlueStrip with the layout's two
' numbers. It then tests sb_SygnaturaNaKrawedzi: when False it makes one DrawSignatureMark call,
' and when True it makes a series of AddSignatureMarks calls gated by RadioSg, RadioSd and
' RadioSgd. The d and e arguments pass unchanged to every drawing call, and no routine keeps state
' of its own. Because every gate is an Or with RadioSgd, checking RadioSgd enables all calls in a
' routine, while RadioSg and RadioSd each enable a subset that differs by layout.
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer


    ''' <summary>
    ''' Draws the markers for the 1x2 layout. In edge mode the twelve AddSignatureMarks calls cover
    ''' first arguments 1 to 4 in each of the second-argument groups 1, 0 and 2. The fifth argument
    ''' is True for 1 and 3 and False for 2 and 4, and the last argument is 180 for groups 1 and 2
    ''' and 0 for group 0. Example: with only RadioSg checked, just the four group-1 calls run; with
    ''' only RadioSd checked, the eight group-0 and group-2 calls run.
    ''' </summary>
    Public Sub DrawSignatureMarkers1x2(ByVal d As Integer, ByVal e As Integer)
        ' Runs before the mode test, so the glue strip is drawn in both edge and non-edge mode;
        ' its third argument is 0 in every routine here.
        Call DrawGlueStrip(1, 2, 0)
        ' My.Forms.Znaczniki_Sygnatura is the project's default instance of that form, so each
        ' test reads the control values currently set on it. The two mode tests are separate Ifs
        ' rather than If/Else, and with a Boolean Value exactly one of them matches, so a routine
        ' never mixes DrawSignatureMark with AddSignatureMarks.
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
            ' Non-edge mode draws a single mark using the layout's own numbers 1 and 2, fifth
            ' argument False and last argument 90.
            Call DrawSignatureMark(d, e, 1, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
        End If
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
            ' In this layout group 1 is gated by RadioSg or RadioSgd. This is the reverse of the
            ' 3x2 and 1x1 routines, where group 1 follows RadioSd.
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If

            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If

            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If

            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If

            ' Groups 0 and 2 here are gated by RadioSd or RadioSgd. If none of the three radio
            ' buttons is checked, edge mode adds no marks and only the glue strip is drawn.
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If

            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If

            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If

            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If

            ' Group 2 repeats the 180 last argument of group 1 rather than the 0 of group 0.
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If

            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If

            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If

            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Draws the markers for the 3x2 layout, with at most ten AddSignatureMarks calls in edge mode.
    ''' Group 1 has only first arguments 3 and 4, gated by RadioSd, while groups 0 and 2 keep all
    ''' four, gated by RadioSg. Example: with only RadioSd checked, two calls run; with only
    ''' RadioSg, eight; with RadioSgd, all ten.
    ''' </summary>
    Public Sub DrawSignatureMarkers3x2(ByVal d As Integer, ByVal e As Integer)
        Call DrawGlueStrip(3, 2, 0)
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
            ' Non-edge mode uses fifth argument True and last argument 270, unlike the False and
            ' 90 of the 1x2 and 1x1 routines.
            Call DrawSignatureMark(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
        End If
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
            ' Group 1 starts at first argument 3, and no group-1 calls are made for 1 and 2. This
            ' is where the routine differs from DrawSignatureMarkers3x2Alt.
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            ' From here on the gating switches to RadioSg, so RadioSd alone yields only the two
            ' group-1 calls above.
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Draws the markers for the 1x1 layout, also with at most ten edge-mode calls. Group 1 takes
    ''' first arguments 1 and 2 only, gated by RadioSd and with last argument 0, while groups 0 and
    ''' 2 take 1 to 4 under RadioSg.
    ''' </summary>
    Public Sub DrawSignatureMarkers1x1(ByVal d As Integer, ByVal e As Integer)
        Call DrawGlueStrip(1, 1, 0)
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
            ' Same non-edge call as the 1x2 routine except for the layout numbers 1 and 1.
            Call DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
        End If
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                ' Group 1 passes 0 as the last argument here, where every other routine passes 180
                ' for group 1.
                Call AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
            ' Group 0 passes 0 and group 2 below passes 180, matching the other routines.
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Draws the markers for the same 3x2 layout as DrawSignatureMarkers3x2, with an identical glue
    ''' strip and non-edge call. In edge mode it also adds group-1 calls for first arguments 1 and
    ''' 2, so group 1 has four calls under RadioSd and the total reaches twelve. Example: with only
    ''' RadioSd checked, four calls run instead of the two in DrawSignatureMarkers3x2.
    ''' </summary>
    Public Sub DrawSignatureMarkers3x2Alt(ByVal d As Integer, ByVal e As Integer)
        Call DrawGlueStrip(3, 2, 0)
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
            Call DrawSignatureMark(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
        End If
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                ' These first two calls are the only edge-mode difference from
                ' DrawSignatureMarkers3x2; without them the two routines would behave identically.
                Call AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            ' Groups 0 and 2 follow RadioSg, as in the other 3x2 routine, so RadioSg alone yields
            ' eight calls.
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            ' The last call uses first argument 4 with fifth argument False. This follows the
            ' True-for-odd, False-for-even alternation that every AddSignatureMarks call in these
            ' routines keeps.
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                Call AddSignatureMarks(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
        End If
    End Sub

End Module
End Namespace
