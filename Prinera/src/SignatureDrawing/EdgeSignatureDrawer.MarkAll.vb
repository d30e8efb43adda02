' Decides which edge and signature drawing routines run for the integers d, e, i and k, and the
' decision comes from shared state rather than from parameters. MarkAll is the entry point: it
' runs a primary pass and then a secondary pass. Each pass first compares
' ImpositionState.BlankCellText with a looked-up string, then checks the sb_KrawedzieNaParzystych
' switch on the Znaczniki_Sygnatura form, then calls each routine whose looked-up string equals
' LayoutCalculator.Mode. MarkSignatureEdgesA and MarkSignatureEdgesB read another switch, the
' brand symbol on Form_Glowna and two radio buttons, then draw stripes through
' DrawSignatureStripe. All gating reads form controls at call time, so the output follows whatever
' those controls hold when a call is made.
Imports System.Drawing.Imaging
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Layout
Imports System.Security

Imports System.Drawing.Printing

Imports App.Geometry
Imports Imposition

Namespace SignatureDrawing
    Partial Module EdgeSignatureDrawer

#Region "Oznaczenia Brył - Stare"

        ''' <summary>
        ''' Both passes get the same d and e, and the primary pass always runs first. Only the
        ''' primary pass receives i and k, and only one of its modes uses them. The passes compare
        ''' BlankCellText against different looked-up strings, so unless those two strings are
        ''' equal, at most one pass can get past its first check.
        ''' </summary>
        Public Sub MarkAll(ByVal d As Integer, ByVal e As Integer, ByVal i As Integer, ByVal k As Integer)
            ' When BlankCellText fails the primary check, this call returns without drawing, and
            ' control still continues to the secondary pass below.
            MarkPrimaryEdges(d, e, i, k)
            MarkSecondaryEdges(d, e)
        End Sub

        ''' <summary>
        ''' Each mode test is its own If rather than an ElseIf chain. LayoutCalculator.Mode is
        ''' therefore read again for every branch, and any branch whose looked-up string equals it
        ''' runs. When the looked-up strings all differ, one Mode value selects at most one routine.
        ''' When none match, nothing is drawn and no error is raised.
        ''' </summary>
        Public Sub MarkPrimaryEdges(ByVal d As Integer, ByVal e As Integer, ByVal i As Integer, ByVal k As Integer)
            ' If this string comparison fails, every mode branch below is skipped and the method
            ' returns having done nothing.
            If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
                ' The switch value is compared with True. When it is off, no primary-edge routine
                ' runs, whatever the mode.
                If My.Forms.Znaczniki_Sygnatura.sb_KrawedzieNaParzystych.Value = True Then
                    ' The first four branches call MarkSignatureEdgesA, MarkSignatureEdgesB and
                    ' two MarkEdgeSignatures variants. Each of them passes d and e unchanged.
                    If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76728) Then
                        MarkSignatureEdgesA(d, e)
                    End If
                    If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76754) Then
                        MarkSignatureEdgesB(d, e)
                    End If
                    If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76780) Then
                        MarkEdgeSignatures(d, e)
                    End If
                    If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76806) Then
                        MarkEdgeSignaturesAlternate(d, e)
                    End If

                    ' These branches call the DrawEdgeSignatures family. Each passes d and e,
                    ' except the one that takes i and k further down.
                    If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76832) Then
                        DrawEdgeSignaturesB(d, e)
                    End If
                    If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76858) Then
                        DrawEdgeSignaturesA(d, e)
                    End If

                    If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76884) Then
                        DrawEdgeSignatures4(d, e)
                    End If
                    If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76910) Then
                        DrawEdgeSignatures(d, e)
                    End If
                    If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76998) Then
                        DrawEdgeSignatures3(d, e)
                    End If

                    ' This is the only branch in the module that passes i and k. Its routine
                    ' receives d, i and k and never e, so a caller's i and k affect only this
                    ' mode.
                    If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76936) Then
                        DrawEdgeSignatures2(d, i, k)
                    End If
                    ' This is the last primary branch. If Mode matches none of the strings above,
                    ' the method ends here without drawing.
                    If LayoutCalculator.Mode = StringTable.StringTable.LookupString(77024) Then
                        DrawEdgeSignaturesBoth(d, e)
                    End If

                End If
            End If
        End Sub

        ''' <summary>
        ''' Same shape as MarkPrimaryEdges: a BlankCellText check, then the same
        ''' sb_KrawedzieNaParzystych switch, then one If per mode. It compares against a different
        ''' looked-up string and dispatches to the row and grid routines. It takes only d and e, so
        ''' i and k from MarkAll never reach it.
        ''' </summary>
        Public Sub MarkSecondaryEdges(ByVal d As Integer, ByVal e As Integer)
            ' This uses a different looked-up string from the primary pass. A BlankCellText value
            ' that passes here fails the primary gate whenever the two strings differ.
            If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
                If My.Forms.Znaczniki_Sygnatura.sb_KrawedzieNaParzystych.Value = True Then
                    If LayoutCalculator.Mode = StringTable.StringTable.LookupString(77050) Then
                        ' The four row routines (top, bottom, center, side) are each selected by
                        ' their own mode string and each receive d and e.
                        DrawSignatureRowsTop(d, e)
                    End If
                    If LayoutCalculator.Mode = StringTable.StringTable.LookupString(77076) Then
                        DrawSignatureRowsBottom(d, e)
                    End If
                    If LayoutCalculator.Mode = StringTable.StringTable.LookupString(77102) Then
                        DrawSignatureRowsCenter(d, e)
                    End If
                    If LayoutCalculator.Mode = StringTable.StringTable.LookupString(77128) Then
                        DrawSignatureRowsSide(d, e)
                    End If

                    ' Two different looked-up strings both lead to DrawSignatureGrid with
                    ' identical arguments, so either Mode value produces the same grid call.
                    If LayoutCalculator.Mode = StringTable.StringTable.LookupString(77154) Then
                        DrawSignatureGrid(d, e)
                    End If
                    If LayoutCalculator.Mode = StringTable.StringTable.LookupString(77188) Then
                        DrawSignatureGrid(d, e)
                    End If

                End If
            End If
        End Sub

#End Region

#Region "Sygnatury Brył"

        ''' <summary>
        ''' Calls DrawSignatureStripe eight times per matching brand, provided the
        ''' sb_SygnaturaNaKrawedzi switch is on and RadioSd or RadioSgd is checked. The third
        ''' argument runs 1, 2, 3, 4 twice. The fourth argument is 0 for the first four calls and 2
        ''' for the last four. The Boolean is True for 1 and 3 and False for 2 and 4. Both trailing
        ''' floats are 0.0F, and each call passes the form's SignatureSource.
        ''' </summary>
        Public Sub MarkSignatureEdgesA(ByVal d As Integer, ByVal e As Integer)
            ' When this switch is off, the method returns without calling DrawSignatureStripe at
            ' all.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                ' The brand tests are separate Ifs. If the current Symbol equals both BrandB's and
                ' BrandC's, both blocks run and all sixteen calls are made. If it equals neither,
                ' nothing is drawn.
                If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                    ' Or in Visual Basic evaluates both Checked properties, and either radio being
                    ' checked enables the call. The condition is evaluated again before every
                    ' call, so each call sees the radios' state at that moment.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                    ' The second group of four repeats the 1 to 4 sequence and the True, False
                    ' pattern, with the fourth argument changed from 0 to 2.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                End If
                ' The BrandC block makes the same eight calls, in the same order and with the same
                ' arguments, as the BrandB block. The only difference is which brand symbol it
                ' compares against.
                If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                End If
            End If
        End Sub

        ''' <summary>
        ''' The body matches MarkSignatureEdgesA call for call, with the same gates and the same
        ''' eight DrawSignatureStripe arguments per brand. MarkPrimaryEdges chooses it for a
        ''' different mode string, so editing the stripes in one method does not change the other.
        ''' </summary>
        Public Sub MarkSignatureEdgesB(ByVal d As Integer, ByVal e As Integer)
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                ' As in MarkSignatureEdgesA, the BrandB and BrandC tests are independent. A symbol
                ' equal to both runs both blocks.
                If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol Then
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                End If
                ' The BrandC block here also repeats the BrandB sequence exactly: 1 to 4 with 0,
                ' then 1 to 4 with 2, alternating True and False.
                If My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol Then
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                        My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                        My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        ' This starts the second group for BrandC, where the fourth argument
                        ' switches from 0 to 2.
                        DrawSignatureStripe(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                        My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        DrawSignatureStripe(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or _
                       My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        ' This is the final stripe of the sequence (index 4, fourth argument 2,
                        ' False). Nothing else is drawn after it.
                        DrawSignatureStripe(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                    End If

                End If
            End If
        End Sub

#End Region

    End Module
End Namespace
