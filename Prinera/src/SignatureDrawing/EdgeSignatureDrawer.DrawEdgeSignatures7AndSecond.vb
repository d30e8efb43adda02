' Decides which signature-mark rectangles to draw by reading UI state at call time, then calls
' DrawSignatureMarkRectangle for each one that applies. Form_Glowna.rm_Marki.Symbol picks the
' brand block, and the Znaczniki_Sygnatura edge switch and radio buttons pick which calls inside
' it run. Both public subs have identical bodies, so callers get the same marks from either one.
' Neither sub keeps state of its own. The d and e arguments, SignatureSource and the trailing 0, 0
' are passed through unchanged on every call.
Imports System.Math
Imports O2S.Components.PDFRender4NET
Imports O2S.Components.PDFView4NET
Imports DynamicPDF
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer



    ''' <summary>
    ''' Makes up to six DrawSignatureMarkRectangle calls, one per (index, position) pair: (1,1),
    ''' (1,2), (2,1), (2,2), (0,1) and (0,2). For example, with sb_SygnaturaNaKrawedzi on and
    ''' RadioSgd checked, all six run. With only RadioSd checked, only the two index-1 calls run.
    ''' With only RadioSg checked, the four index-2 and index-0 calls run. With the switch off,
    ''' nothing is drawn.
    ''' </summary>
    Public Sub DrawEdgeSignatures7(d As Integer, e As Integer)
        ' The BrandB and BrandC checks are separate If statements, not ElseIf. A brand symbol that
        ' matches neither leaves the sub without drawing anything.
        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
            ' VB's And and Or do not short-circuit, so the switch and every radio button are read
            ' each time. The index-1 pair is enabled by RadioSd or RadioSgd.
            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
            End If
            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                ' In every call here, position 1 is paired with False and position 2 with True for
                ' the fifth argument. Keep that pairing if you add calls.
                DrawSignatureMarkRectangle(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
            End If

            ' The index-2 pair uses RadioSg or RadioSgd, so RadioSgd is the only option that
            ' enables both this pair and the index-1 pair.
            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
            End If

            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
            End If


            ' The index-0 pair has the same gate as the index-2 pair, so those four calls are
            ' always drawn or skipped together.
            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
            End If
            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
            End If
        End If
        ' The BrandC block repeats the BrandB block argument for argument, so both brands
        ' currently get the same marks.
        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then

            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
            End If
            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
            End If

            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                ' Calls run in a fixed order: index 1, then 2, then 0. Any overlap between
                ' rectangles resolves in that order.
                DrawSignatureMarkRectangle(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
            End If

            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
            End If


            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
            End If
            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                ' This is the last call for BrandC. No further marks are added after the index-0
                ' pair.
                DrawSignatureMarkRectangle(d, e, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The body is identical to DrawEdgeSignatures7, and the same truth table applies. If you
    ''' change the gating or arguments, change both subs together, or the callers of each will start
    ''' getting different marks.
    ''' </summary>
    Public Sub DrawEdgeSignaturesSecond(d As Integer, e As Integer)
        ' The brand match decides the block, as in DrawEdgeSignatures7. Unmatched brands produce
        ' no calls.
        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
            ' The index-1 pair is gated by RadioSd or RadioSgd together with the edge switch.
            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
            End If
            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
            End If

            ' The index-2 pair is gated by RadioSg or RadioSgd.
            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
            End If

            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
            End If


            ' The index-0 pair shares the index-2 gate.
            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
            End If
            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
            End If
        End If
        ' The BrandC block repeats the BrandB calls exactly.
        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then

            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
            End If
            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
            End If

            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
            End If

            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
            End If


            ' The final index-0 pair for BrandC is drawn under the same RadioSg or RadioSgd
            ' condition as the index-2 pair above it.
            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0)
            End If
            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMarkRectangle(d, e, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0)
            End If
        End If
    End Sub

End Module
End Namespace
