' Picks which edge signature stripes to draw from the current brand symbol and the state of
' controls on Znaczniki_Sygnatura, then passes each chosen stripe to DrawSignatureStripe.
' DrawEdgeSignaturesTypeB and DrawEdgeSignaturesTypeC make the same calls under the same tests.
' Within each routine, the BrandB and BrandC branches also match. Nothing is stored here; each
' test reads the shared form state when it runs, so the controls must be set before either routine
' is called. The arguments d and e are passed through unchanged, and the last two float arguments
' are always 0.0F.
Imports O2S.Components.PDFRender4NET
Imports System.Drawing.Imaging
Imports System.IO.Compression
Imports O2S.Components.PDFView4NET
Imports System.Drawing.Drawing2D
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.DotNetBar
Imports System.Runtime
Imports System.Windows.Forms

Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer
#Region "Efficient9 ver 1.3"
    ''' <summary>
    ''' Draws up to six stripes. Nothing is drawn if the brand symbol matches neither BrandB nor
    ''' BrandC, or if sb_SygnaturaNaKrawedzi is off. If both brand symbols were equal, both blocks
    ''' would run and every stripe would be drawn twice.
    ''' </summary>
    Public Sub DrawEdgeSignaturesTypeB(ByVal d As Integer, ByVal e As Integer)
        If (Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol) Then
            ' VB's And and Or do not short-circuit, so every control named here is read on each
            ' test, and the parentheses group the Or before the And. This test gates the stripes
            ' whose fourth argument is 1, drawn when RadioSd or RadioSgd is checked.
            If (Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True)) Then
                ' In every call in this file, the first integer 1 goes with True and 2 goes with
                ' False. Keep that pairing when adding stripes.
                DrawSignatureStripe(d, e, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If (Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True)) Then
                DrawSignatureStripe(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If

            ' Stripes whose fourth argument is 2 or 0 share a separate test on RadioSg or
            ' RadioSgd. Worked case: with only RadioSd checked, two calls run, (1,1) then (2,1).
            ' With only RadioSg checked, four run: (2,2), (1,2), (1,0), (2,0). With RadioSgd
            ' checked, all six run in the order written.
            If (Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True)) Then
                DrawSignatureStripe(d, e, 2, 2, False, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If (Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True)) Then
                DrawSignatureStripe(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If

            ' These two calls repeat the RadioSg/RadioSgd test word for word. Editing one copy of
            ' the test without the others would split the set of stripes that appear together.
            If (Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True)) Then
                DrawSignatureStripe(d, e, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If (Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True)) Then
                DrawSignatureStripe(d, e, 2, 0, False, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
        End If

        ' This branch tests its own symbol with no Else, so which branch runs depends only on what
        ' rm_Marki.Symbol equals at the moment of the call.
        If (Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol) Then


            If (Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True)) Then
                DrawSignatureStripe(d, e, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If (Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True)) Then
                DrawSignatureStripe(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If

            If (Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True)) Then
                DrawSignatureStripe(d, e, 2, 2, False, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If (Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True)) Then
                DrawSignatureStripe(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If

            If (Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True)) Then
                DrawSignatureStripe(d, e, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If (Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True)) Then
                DrawSignatureStripe(d, e, 2, 0, False, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
        End If
    End Sub

#End Region
#Region "Efficient9 ver 1.3"
    ''' <summary>
    ''' Makes the same selection and calls as DrawEdgeSignaturesTypeB. Changing the stripe set in
    ''' one routine does not change the other, so both must be edited together.
    ''' </summary>
    Public Sub DrawEdgeSignaturesTypeC(ByVal d As Integer, ByVal e As Integer)

        ' Same tests and call order as the BrandB block of DrawEdgeSignaturesTypeB.
        If (Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol) Then

            If (Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True)) Then
                DrawSignatureStripe(d, e, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If (Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True)) Then
                DrawSignatureStripe(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If

            If (Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True)) Then
                DrawSignatureStripe(d, e, 2, 2, False, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If (Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True)) Then
                DrawSignatureStripe(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If

            If (Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True)) Then
                DrawSignatureStripe(d, e, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If (Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True)) Then
                DrawSignatureStripe(d, e, 2, 0, False, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
        End If

        If (Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol) Then


            ' Same RadioSd/RadioSgd gate as in the other blocks, giving the pair (1,1) then (2,1).
            If (Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True)) Then
                DrawSignatureStripe(d, e, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If (Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True)) Then
                DrawSignatureStripe(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If

            If (Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True)) Then
                DrawSignatureStripe(d, e, 2, 2, False, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If (Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True)) Then
                DrawSignatureStripe(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If

            ' The six calls run in the same fixed sequence in every block, so the drawing order
            ' does not depend on brand or routine.
            If (Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True)) Then
                DrawSignatureStripe(d, e, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            If (Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True)) Then
                ' This is the last stripe. After it, control returns to the caller with nothing
                ' returned or stored.
                DrawSignatureStripe(d, e, 2, 0, False, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
        End If
    End Sub

#End Region

End Module
End Namespace
