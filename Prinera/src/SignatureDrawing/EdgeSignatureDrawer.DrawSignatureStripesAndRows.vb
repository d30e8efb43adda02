' Draws edge signature marks, driven by state read from two default form instances through
' My.Forms rather than by parameters. Every public method first requires the edge-signature switch
' on the Znaczniki_Sygnatura form. It then requires, before each single helper call, that RadioSd
' or RadioSgd be checked. The stripe method also gates on the brand selected on Form_Glowna and
' delegates to DrawSignatureStripe, while the row and grid methods delegate to
' DrawSignatureMarkRectangle. Each helper call receives d and e unchanged, together with the
' form's SignatureSource and two zero float values.
Namespace SignatureDrawing
    Partial Friend Module EdgeSignatureDrawer

        ''' <summary>
        ''' Issues up to eight DrawSignatureStripe calls per matching brand block. The third
        ''' argument runs 1 through 4 twice, first with 0 and then with 2 as the fourth argument,
        ''' and the Boolean is True for 1 and 3 and False for 2 and 4. For example the fifth call in
        ''' a block passes (d, e, 1, 2, True). Nothing is drawn when the edge switch is off or when
        ''' the selected brand symbol matches neither BrandB nor BrandC.
        ''' </summary>
        Public Sub DrawSignatureStripes(ByVal d As Integer, ByVal e As Integer)
            ' All drawing in this method sits under this check; when it is off, the method returns
            ' without reading the brand or radio state.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                ' The two brand checks are separate If blocks rather than an ElseIf chain, so if
                ' BrandB and BrandC carried the same symbol both blocks would run and every stripe
                ' would be requested twice, BrandB's block first.
                If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                    ' Or on Booleans evaluates both Checked properties, and the condition is
                    ' repeated before every call, so each call is gated on its own read of the
                    ' radio state at that moment.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureStripe(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureStripe(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        ' The second half of the block repeats indices 1 to 4 with 2 instead of 0
                        ' as the fourth argument, keeping the same True/False alternation.
                        DrawSignatureStripe(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureStripe(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureStripe(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureStripe(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If
                End If

                ' Makes the same eight calls with the same arguments and order as the BrandB
                ' block; only the brand that gates them differs.
                If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureStripe(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureStripe(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureStripe(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureStripe(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureStripe(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureStripe(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' Draws up to four marks through DrawSignatureMarkRectangle: positions 0 and 4 with 2 and
        ''' True, then positions 0 and 4 with 1 and False. Unlike DrawSignatureStripes there is no
        ''' brand check, so these marks depend only on the edge switch and the two radio buttons.
        ''' </summary>
        Public Sub DrawSignatureRowsTop(ByVal d As Integer, ByVal e As Integer)
            ' When the switch is off, none of the four radio checks below is evaluated and no
            ' helper is called.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMarkRectangle(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMarkRectangle(d, e, 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMarkRectangle(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMarkRectangle(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Passes exactly the same argument sequence as DrawSignatureRowsTop, so any difference
        ''' between top and bottom output can come only from d, e or from state the helper reads
        ''' itself.
        ''' </summary>
        Public Sub DrawSignatureRowsBottom(ByVal d As Integer, ByVal e As Integer)
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMarkRectangle(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMarkRectangle(d, e, 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMarkRectangle(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMarkRectangle(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Same four calls in the same order as the top and bottom variants; the methods share no
        ''' common routine, so a change meant for one placement has to be made in each method that
        ''' should get it.
        ''' </summary>
        Public Sub DrawSignatureRowsCenter(ByVal d As Integer, ByVal e As Integer)
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMarkRectangle(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMarkRectangle(d, e, 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMarkRectangle(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMarkRectangle(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Repeats the four-call sequence of the other row methods, so with the same d and e all
        ''' four row variants request identical marks.
        ''' </summary>
        Public Sub DrawSignatureRowsSide(ByVal d As Integer, ByVal e As Integer)
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMarkRectangle(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMarkRectangle(d, e, 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMarkRectangle(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMarkRectangle(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Extends the row pattern with a middle position: it first requests positions 0, 2 and 4
        ''' with 2 and True, then the same three positions with 1 and False, six calls in all.
        ''' </summary>
        Public Sub DrawSignatureGrid(ByVal d As Integer, ByVal e As Integer)
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMarkRectangle(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    ' Position 2 is the only argument value here that the row methods never pass.
                    DrawSignatureMarkRectangle(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMarkRectangle(d, e, 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    ' The second group of three uses 1 and False, matching the second pair of
                    ' calls in the row methods.
                    DrawSignatureMarkRectangle(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMarkRectangle(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    DrawSignatureMarkRectangle(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                End If
            End If
        End Sub

    End Module
End Namespace
