' Draws signature marks along one of two edges by reading controls on the Znaczniki_Sygnatura form
' and calling DrawGlueStrip, DrawSignatureMark and AddSignatureMarks. Each edge routine first
' calls DrawGlueStrip, then picks a mode from sb_SygnaturaNaKrawedzi: a single DrawSignatureMark
' call when it is off, or a batch of AddSignatureMarks calls when it is on. In the batch, the
' checked radio buttons decide which groups of four calls run. The two routines read the same
' controls and differ only in the constant arguments they pass.
Imports DynamicPDF
Imports System.Convert
Imports DynamicPDF.Imaging
Imports O2S.Components.PDFView4NET.Graphics

Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer
    ''' <summary>
    ''' d and e go unchanged as the first two arguments of every call below. The form is read again
    ''' on each call, so the marks follow the form's current state.
    ''' </summary>
    Public Sub DrawSignatureOnFirstEdge(ByVal d As Integer, ByVal e As Integer)

        ' This runs before either mode test, so it happens even when no radio button is checked
        ' and no mark is added.
        DrawGlueStrip(1, 2, 0)
        ' This test and the next are complementary, so exactly one mode runs per call.
        If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
            DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
        End If

        ' The calls come in three groups of four, one for each value 1, 0 and 2 of the fourth
        ' argument. Within a group the third argument runs from 1 to 4, and the fifth alternates
        ' True and False.
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
            ' The group with fourth argument 1 runs when RadioSd or RadioSgd is checked. For
            ' example, RadioSd alone gives four calls, RadioSg alone gives eight, and RadioSgd
            ' gives all twelve.
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            ' The groups with fourth arguments 0 and 2 share the RadioSg or RadioSgd test.
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)

            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
        End If
  
    End Sub
    ''' <summary>
    ''' Matches DrawSignatureOnFirstEdge call for call, except for the constants noted below.
    ''' </summary>
    Public Sub DrawSignatureOnSecondEdge(ByVal d As Integer, ByVal e As Integer)

        ' Passes 1 as the second argument, where the first edge passes 2.
        DrawGlueStrip(1, 1, 0)
        If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
            ' The single mark here uses fourth argument 1, fifth argument False and last argument
            ' 90, against 2, True and 270 on the first edge.
            DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
        End If

        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
            ' This group passes 0 as its last argument, against 180 on the first edge. It is the
            ' only batch group whose arguments differ between the two routines.
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)

            ' Identical to the first edge's group, so both edges make the same calls for fourth
            ' arguments 0 and 2.
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            ' The calls run in source order, so with RadioSgd checked this is the twelfth
            ' AddSignatureMarks call.
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
        End If
  
    End Sub
End Module
End Namespace
