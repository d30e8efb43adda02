' Draws signature stripes along sheet edges by calling DrawSignatureStripe up to four times per
' invocation, each call with a different pairing of its third to fifth arguments. Whether anything
' is drawn depends on ImpositionState.BlankCellText, LayoutCalculator.Mode and controls on the
' Znaczniki_Sygnatura form. The method only reads this shared state. It passes d, e, the form's
' SignatureSource and two zero offsets straight through to DrawSignatureStripe, which does the
' actual drawing.
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.DotNetBar.SuperGrid.Style
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Reflection
Imports DevComponents.DotNetBar
Imports System.Data.OleDb
Imports System.Management



Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

''' <summary>
''' d and e are not used here except to be forwarded unchanged as the first two arguments of every
''' DrawSignatureStripe call.
''' </summary>
Public Sub DrawEdgeSignatures6(ByVal d As Integer, ByVal e As Integer)
        ' The outer blocks cover each pairing of two BlankCellText values (string entries 6392 and
        ' 6296) with two Mode values (entries 76194 and 76204). VB And evaluates both sides, so
        ' both lookups run even when the first comparison is False.
        If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) And Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76194) Then
            ' Every inner call requires sb_SygnaturaNaKrawedzi to be on. RadioSgd satisfies every
            ' gate, so with it checked all four calls in a block run. In this Mode, RadioSd
            ' enables the calls whose fourth argument is 1.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                ' The four calls in each block always come in the same order: (1,1,True),
                ' (2,1,False), (1,0,True), (2,0,False), with 0F, 0F as the last two arguments.
                DrawSignatureStripe(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureStripe(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If

            ' In this Mode, RadioSg enables the calls whose fourth argument is 0. For example,
            ' with Mode equal to entry 76194 and only RadioSg checked, just (1,0,True) and
            ' (2,0,False) are drawn.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If
        End If

        ' With Mode equal to entry 76204 the radio gating is swapped. RadioSg now enables the
        ' fourth-argument-1 calls and RadioSd the fourth-argument-0 calls, while the call
        ' arguments stay the same.
        If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) And Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76204) Then
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureStripe(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureStripe(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If
        End If

        ' This block repeats the entry-6392 block for Mode 76194 call for call, so both
        ' BlankCellText values behave identically. Changing one block without its twin would make
        ' the two values diverge.
        If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) And Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76194) Then
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureStripe(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureStripe(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If
        End If

        ' This block mirrors the 6392/76204 block, with RadioSg gating the fourth-argument-1
        ' calls. If neither BlankCellText nor Mode matches any of the four pairings, the method
        ' returns without drawing.
        If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) And Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76204) Then
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureStripe(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureStripe(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureStripe(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If

            ' This is the last of sixteen possible calls. At most four of them share one
            ' BlankCellText and Mode pairing, assuming the looked-up strings are distinct.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureStripe(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F)
            End If
        End If

    End Sub



End Module
End Namespace
