' Draws the signature markings for one sheet position by dispatching on a layout code ("S", "SD"
' or "SGD") to helper routines of the EdgeSignatureDrawer module. Glue strips are drawn first for
' the chosen code. A switch on the Znaczniki_Sygnatura form then chooses between two mark styles.
' When the switch is off, DrawSignatureMark calls are made with rotation 90 or 270. When it is on,
' AddSignatureMarks calls are made with rotation 0 or 180, filtered by the form's RadioSd, RadioSg
' and RadioSgd buttons. All settings come from the form's default instance at call time, so they
' must be set before this runs.
Imports System.Drawing.Printing
Imports O2S.Components.PDFRender4NET
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports O2S.Components.PDFRender4NET.IO

Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

    ''' <summary>
    ''' iPionowo and iPoziomo are passed unchanged to every DrawSignatureMark and AddSignatureMarks
    ''' call and are not used otherwise. iSGD selects the layout by equality against "S", "SD" and
    ''' "SGD"; any other value matches no branch, so nothing at all is drawn.
    ''' </summary>
    Public Sub DrawEdgeSymbols(iPionowo As Integer, iPoziomo As Integer, iSGD As String)
        'SYGNATURA W MAKIETY
        If iSGD = "S" Then DrawGlueStrip(1, 1, 0F)
        ' Each layout's strips use the same integer pairs as its non-edge marks below: "S" draws
        ' (1,1), "SD" adds (1,2), and "SGD" further adds (3,1) and (3,2), for four strips in
        ' total.
        If iSGD = "SD" Then
            DrawGlueStrip(1, 1, 0F)
            DrawGlueStrip(1, 2, 0F)
        End If
        ' The "SGD" strips are drawn in the order (3,1), (1,1), (1,2), (3,2), and the non-edge
        ' marks below follow the same order.
        If iSGD = "SGD" Then
            DrawGlueStrip(3, 1, 0F)
            DrawGlueStrip(1, 1, 0F)
            DrawGlueStrip(1, 2, 0F)
            DrawGlueStrip(3, 2, 0F)
        End If


        ' The switch Value is read again for the edge block, and the two conditions are opposite,
        ' so exactly one of the two mark blocks runs on each call.
        If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
            ' Non-edge mode ignores the radio buttons and draws every mark for the layout. A mark
            ' whose second index is 1 gets False and rotation 90.
            If iSGD = "S" Then DrawSignatureMark(iPionowo, iPoziomo, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 90)
            If iSGD = "SD" Then
                DrawSignatureMark(iPionowo, iPoziomo, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 90)
                ' A mark whose second index is 2 gets True and rotation 270, pairing the flipped
                ' flag with the opposite rotation. For "SD" that gives (1,1,False,90) and
                ' (1,2,True,270).
                DrawSignatureMark(iPionowo, iPoziomo, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 270)
            End If
            ' "SGD" repeats the "SD" pair at first index 3, giving four marks that match the four
            ' glue strips drawn above.
            If iSGD = "SGD" Then
                DrawSignatureMark(iPionowo, iPoziomo, 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 90)
                DrawSignatureMark(iPionowo, iPoziomo, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 90)
                DrawSignatureMark(iPionowo, iPoziomo, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 270)
                DrawSignatureMark(iPionowo, iPoziomo, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 270)
            End If
        End If


        'SYGNATURA NA KRAWEDZI
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
            ' In edge mode each call is gated by the radio buttons. Positions with second index 1
            ' need RadioSd or RadioSgd; those with second index 0 or 2 need RadioSg or RadioSgd.
            ' For "S", only RadioSd gives 2 marks, only RadioSg gives 8, and RadioSgd gives all
            ' 10.
            If iSGD = "S" Then
                'GORNA LEWA
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    ' Across all edge calls, the boolean is True for odd first indexes (1, 3) and
                    ' False for even ones (2, 4).
                    AddSignatureMarks(iPionowo, iPoziomo, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                'GORNA PRAWA
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    ' In the "S" layout, position (2,1) uses rotation 0, while the "SD" and "SGD"
                    ' layouts draw it at 180.
                    AddSignatureMarks(iPionowo, iPoziomo, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                'DOLNA LEWA
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(iPionowo, iPoziomo, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                'DOLNA PRAWA
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(iPionowo, iPoziomo, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                'GORA LEWA
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    ' Second index 0 spans first indexes 1 to 4 with rotation 0 in every layout,
                    ' even though "S" has only one glue strip.
                    AddSignatureMarks(iPionowo, iPoziomo, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                'GORA PRAWA
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(iPionowo, iPoziomo, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                'DOLNA SLIZGAC1
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    ' Positions with second index 2 always use rotation 180, in all three layouts.
                    AddSignatureMarks(iPionowo, iPoziomo, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
                'DOLNA SLIZGAC2
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(iPionowo, iPoziomo, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
                'GORNA SLIZGAC1
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(iPionowo, iPoziomo, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
                'GORNA SLIZGAC2
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(iPionowo, iPoziomo, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
            End If


            ' Compared with "S", "SD" adds positions 3 and 4 at second index 1, giving 14 calls
            ' when RadioSgd is checked. The index 0 and index 2 positions are the same as in the
            ' "S" branch.
            If iSGD = "SD" Then
                'GORNA LEWA
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(iPionowo, iPoziomo, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                'GORNA PRAWA
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    ' At second index 1, the "SD" rotations by first index 1 to 4 are 0, 180, 180,
                    ' 0.
                    AddSignatureMarks(iPionowo, iPoziomo, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
                'DOLNA LEWA
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(iPionowo, iPoziomo, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
                'DOLNA PRAWA
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    ' Of the "SD" index 1 marks, only this one and (1,1) keep rotation 0.
                    AddSignatureMarks(iPionowo, iPoziomo, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                'GORA LEWA
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(iPionowo, iPoziomo, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                'GORA PRAWA
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(iPionowo, iPoziomo, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                'DOLNA LEWA
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(iPionowo, iPoziomo, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                'DOLNA PRAWA
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(iPionowo, iPoziomo, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                'DOLNA SLIZGAC1
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(iPionowo, iPoziomo, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
                'DOLNA SLIZGAC2
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(iPionowo, iPoziomo, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
                'GORNA SLIZGAC1
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(iPionowo, iPoziomo, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
                'GORNA SLIZGAC2
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(iPionowo, iPoziomo, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
            End If
            ' "SGD" uses the same 14 positions and flags as "SD". Only the index 1 rotations
            ' differ.
            If iSGD = "SGD" Then
                'GORNA LEWA
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(iPionowo, iPoziomo, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                'GORNA PRAWA
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(iPionowo, iPoziomo, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
                'DOLNA LEWA
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    ' Here (3,1) uses rotation 0, where "SD" uses 180, so the "SGD" index 1
                    ' rotations alternate 0, 180, 0, 180 with first index.
                    AddSignatureMarks(iPionowo, iPoziomo, 3, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                'DOLNA PRAWA
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    ' With only RadioSd checked, "SGD" draws just these four index 1 marks besides
                    ' its glue strips. With only RadioSg checked, it draws the ten index 0 and
                    ' index 2 marks.
                    AddSignatureMarks(iPionowo, iPoziomo, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
                'GORA LEWA
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(iPionowo, iPoziomo, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                'GORA PRAWA
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(iPionowo, iPoziomo, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                'DOLNA LEWA
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(iPionowo, iPoziomo, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                'DOLNA PRAWA
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(iPionowo, iPoziomo, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 0)
                End If
                'DOLNA SLIZGAC1
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(iPionowo, iPoziomo, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
                'DOLNA SLIZGAC2
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(iPionowo, iPoziomo, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
                'GORNA SLIZGAC1
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    AddSignatureMarks(iPionowo, iPoziomo, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
                'GORNA SLIZGAC2
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                    ' This is the last edge mark for "SGD"; with RadioSgd checked, the call ends
                    ' after 4 glue strips and 14 marks.
                    AddSignatureMarks(iPionowo, iPoziomo, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0F, 0F, 180)
                End If
            End If
        End If


    End Sub


End Module
End Namespace
