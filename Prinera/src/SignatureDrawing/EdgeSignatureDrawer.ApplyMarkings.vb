' Draws signature marks along sheet edges, choosing the routines from form settings and the
' current layout mode. ApplyMarkings is the entry point. When a form toggle is on, it runs
' ApplyStandardMarkings and then ApplyAlternateMarkings. Each of those first compares
' ImpositionState.BlankCellText with one string-table entry, then compares LayoutCalculator.Mode
' with a series of entries to pick the drawing handlers. The two MarkSignatureEdges variants read
' the brand and radio-button state from the forms and call DrawSignatureMarkRectangle once for
' each enabled combination. All decisions read shared form and module state at call time, and the
' integers d, e, i and k pass through unchanged.
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer


    ''' <summary>
    ''' The four integers are not used here. They are forwarded as they are, and each handler
    ''' further down takes either (d, e) or (d, i, k), so which values matter depends on the mode
    ''' that matches.
    ''' </summary>
    Public Sub ApplyMarkings(ByVal d As Integer, ByVal e As Integer, ByVal i As Integer, ByVal k As Integer)

        ' When this toggle is off, nothing at all is drawn. When it is on, the standard handlers
        ' always run before the alternate ones, so any marks both groups produce are drawn in that
        ' order.
        If My.Forms.Znaczniki_Sygnatura.sb_KrawedzieNaParzystych.Value = True Then
            ApplyStandardMarkings(d, e, i, k)
            ApplyAlternateMarkings(d, e, i, k)
        End If

    End Sub
    ''' <summary>
    ''' Each Mode test is a separate If rather than ElseIf, so Mode is read and compared again for
    ''' every entry. If Mode matches one entry, that entry's handler runs; if it matches none, the
    ''' method does nothing.
    ''' </summary>
    Public Sub ApplyStandardMarkings(ByVal d As Integer, ByVal e As Integer, ByVal i As Integer, ByVal k As Integer)

        ' The whole standard dispatch is gated on BlankCellText equalling entry 6392, while
        ' ApplyAlternateMarkings uses entry 6296. The mode comparisons below are reached only when
        ' this gate passes.
        If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76214) Then
                MarkSignatureEdgesVariantA(d, e)
            End If
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76232) Then
                MarkSignatureEdgesVariantB(d, e)
            End If
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76250) Then
                DrawEdgeSignatures7(d, e)
            End If
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76268) Then
                ' Entry 76268 is also tested in ApplyAlternateMarkings, where it calls
                ' DrawBaseSignatures instead. So when both BlankCellText gates pass in a single
                ' call, this mode gets both handlers, this one first.
                DrawEdgeSignaturesSecond(d, e)
            End If
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76286) Then
                ' From this entry on, the handlers take (d, i, k) and e is not passed. The entries
                ' above hand over (d, e) instead.
                DrawEdgeSignaturesMirrored(d, i, k)
            End If
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76330) Then
                Wstaw_znacznikDataMatrix_rDtrDtrBB_Ddor_HD_WD_HG_WG_D2P(d, i, k)
            End If
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76374) Then
                DrawEdgeSignatures(d, i, k)
            End If
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76416) Then
                DrawEdgeSignaturesMirrored2(d, i, k)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as ApplyStandardMarkings but with its own gate and mode entries.
    ''' ApplyMarkings calls it immediately after the standard group, under the same toggle.
    ''' </summary>
    Public Sub ApplyAlternateMarkings(ByVal d As Integer, ByVal e As Integer, ByVal i As Integer, ByVal k As Integer)
        If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76458) Then
                DrawCornerSignatures(d, e)
            End If
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76476) Then
                DrawBoundarySignatures(d, e)
            End If
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76494) Then
                DrawEdgeSignaturesTypeB(d, e)
            End If
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76512) Then
                DrawEdgeSignaturesTypeC(d, e)
            End If
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76530) Then
                ' The two paired-stripe handlers receive (d, i, k); the four handlers before them
                ' receive (d, e).
                DrawPairedColumnStripes(d, i, k)
            End If
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76574) Then
                DrawPairedColumnStripesMirrored(d, i, k)
            End If
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76268) Then
                ' Same entry as DrawEdgeSignaturesSecond in the standard group; see the note there
                ' about both running.
                DrawBaseSignatures(d, e)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Depending on brand and radio state, draws up to six rectangles. Example: with RadioSgd
    ''' checked and the edge flag on, all six calls run. With only RadioSg checked, just the first
    ''' two run. With only RadioSd checked, the last four run.
    ''' </summary>
    Public Sub MarkSignatureEdgesVariantA(ByVal d As Integer, ByVal e As Integer)

        ' This block applies only when the selected brand symbol equals BrandB's. The BrandC block
        ' below repeats the same six calls as a separate If, and a symbol matching neither draws
        ' nothing.
        If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
            ' VB And/Or evaluate both sides without short-circuiting, so every radio property is
            ' read even when the edge flag is off. The flag is read again in each If.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                ' Throughout, second index 1 is paired with False and 2 with True, and both
                ' trailing offsets are 0.0F.
                DrawSignatureMarkRectangle(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            ' The remaining four calls depend on RadioSd or RadioSgd and cover first indices 2 and
            ' 0. RadioSg alone never reaches them.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If

        End If


        ' BrandC block, call for call the same as the BrandB block above.
        If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                ' Last of the six combinations; after it the method returns with no result, since
                ' all of its output comes from DrawSignatureMarkRectangle.
                DrawSignatureMarkRectangle(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Its body matches MarkSignatureEdgesVariantA call for call, so a change to one does not carry
    ''' over to the other; each must be edited separately.
    ''' </summary>
    Public Sub MarkSignatureEdgesVariantB(ByVal d As Integer, ByVal e As Integer)

        If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
            ' Same gating as in VariantA: edge flag plus RadioSg or RadioSgd for indices (1,1) and
            ' (1,2).
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If

        End If


        ' BrandC block, again a separate If evaluated after the BrandB block.
        If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                ' Final (0,2,True) call, reached only with the edge flag on and RadioSd or
                ' RadioSgd checked.
                DrawSignatureMarkRectangle(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
        End If
    End Sub


End Module
End Namespace
