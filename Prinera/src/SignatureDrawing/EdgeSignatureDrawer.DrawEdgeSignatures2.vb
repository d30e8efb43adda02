' Chooses and issues a fixed sequence of strip-drawing and signature-mark calls from two shared
' settings. The imposition state's blank-cell text selects one of two branches, and the layout
' calculator's mode selects one of three variants inside each. In every variant, the signature
' form's edge toggle decides whether marks are issued as a fixed pair or as a set filtered by
' three radio buttons. In the filtered set, RadioSgd enables the union of the RadioSg and RadioSd
' calls. The two mark routines swap roles between the branches, and the caller's d and e pass
' unchanged to every mark call.
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

    ''' <summary>
    ''' d and e are never read or changed here; they go straight through as the first two arguments
    ''' of each AddSignatureMarks and DrawSignatureMark call. All other inputs come from shared
    ''' modules and the default instance of the Znaczniki_Sygnatura form. If the blank-cell text
    ''' matches neither looked-up string, or the mode matches none of the three looked-up strings,
    ''' the method draws nothing.
    ''' </summary>
    Public Sub DrawEdgeSignatures2(ByVal d As Integer, ByVal e As Integer)
        ' This is the branch that draws rectangle strips. It is a separate If, not an ElseIf, so
        ' the glue-strip test further down is still evaluated after this block runs.
        If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
            ' The three mode tests in this branch are also independent Ifs, each against the
            ' string stored under its own table id. Whichever one matches decides the order of the
            ' strip rectangles and which radio group gates each mark.
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(77282) Then
                ' In this mode both strip rectangles are issued before any mark, with index 2
                ' first and then index 1.
                DrawStripRectangle(2, 1, 0)
                DrawStripRectangle(1, 1, 0)
                ' With the edge toggle off, two AddSignatureMarks calls are made whatever the
                ' radio buttons say. Their Boolean and last arguments are paired as True/180 for
                ' index 2 and False/0 for index 1.
                If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                    AddSignatureMarks(d, e, 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    AddSignatureMarks(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                ' With the toggle on, each DrawSignatureMark call has its own radio test, so a
                ' call is made only if its group's button or RadioSgd is checked. Or evaluates
                ' both operands, but each operand is only a Checked read. If no button is checked,
                ' the strips are still drawn but no mark is.
                If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                    ' In this mode RadioSg gates the two calls on index 1, and RadioSd gates the
                    ' calls on indices 2 and 0. For example, with only RadioSg checked, exactly
                    ' the two calls at 90 and 270 on index 1 run.
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    End If
                End If
            End If
            ' This mode mirrors the previous one. The strip order becomes 1 then 2, and the fixed
            ' pair moves True/180 onto index 1 and False/0 onto index 2.
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(77304) Then
                DrawStripRectangle(1, 1, 0)
                DrawStripRectangle(2, 1, 0)
                If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                    AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
                If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                    ' The radio groups are swapped relative to the first mode: RadioSd now gates
                    ' index 1, and RadioSg gates indices 2 and 0.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    End If
                End If
            End If
            ' This is the third mode of the rectangle branch. It is the only one here that shifts
            ' marks horizontally, by half of the exporter's XPosition.
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(77326) Then
                DrawStripRectangle(1, 1, 0)
                DrawStripRectangle(2, 1, 0)
                ' Unlike the other two modes, both fixed marks use True and 180.
                If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                    AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    AddSignatureMarks(d, e, 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        ' The RadioSd marks on index 1 are shifted by minus half of XPosition, and
                        ' the RadioSg marks on the same index are shifted by plus half of it. With
                        ' RadioSgd checked, both sets are drawn about the same spot but pushed
                        ' apart. For example, an XPosition of 10 gives offsets of -5 and +5.
                        DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        ' Visual Basic's / operator never truncates, so an odd XPosition such as 7
                        ' gives 3.5, not 3.
                        DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        ' The index-0 calls have no offset and keep the same 270 values as in the
                        ' other two modes.
                        DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    End If
                End If
            End If
        End If
        ' This is the branch that draws glue strips. Here DrawSignatureMark supplies the fixed
        ' pair when the toggle is off, and AddSignatureMarks supplies the radio-filtered set when
        ' it is on, which is the reverse of the rectangle branch.
        If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(77282) Then
                ' Both glue strips share first index 1 and differ in the second index. In this
                ' mode they run in the order 1 then 2, and the next two modes reverse that order.
                DrawGlueStrip(1, 1, 0)
                DrawGlueStrip(1, 2, 0)
                ' With the toggle off, the fixed pair puts False/90 on (1,1) and True/270 on
                ' (1,2).
                If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                    DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                ' With the toggle on, six AddSignatureMarks calls are each gated separately. Their
                ' index pairs cover (1,1), (2,1), (2,2), (1,2), (1,0) and (2,0).
                If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                    ' In this mode RadioSd gates (1,1) and (2,1), and RadioSg gates the remaining
                    ' four pairs. So with only RadioSd checked, just two marks are added.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If
                    ' Every call gated by RadioSg in this mode passes False for index 2 and True
                    ' for index 1. The last argument is 180 for the second-index-2 pairs and 0 for
                    ' the index-0 pairs.
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If
                End If
            End If
            ' In this mode the glue-strip order and the fixed pair are reversed compared with the
            ' previous mode. The two radio groups also trade their call sets.
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(77304) Then
                DrawGlueStrip(1, 2, 0)
                DrawGlueStrip(1, 1, 0)
                ' Compared with the previous mode, False/90 now goes to (1,2) and True/270 to
                ' (1,1).
                If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                    DrawSignatureMark(d, e, 1, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    DrawSignatureMark(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                    ' Here RadioSg gates (1,1) and (2,1), and RadioSd gates the four remaining
                    ' pairs, which is the mirror of the first glue mode.
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If
                End If
            End If
            ' This is the third glue mode. It is the only one in this branch that shifts marks
            ' vertically, by half of the exporter's StripHeightLimit.
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(77326) Then
                DrawGlueStrip(1, 2, 0)
                DrawGlueStrip(1, 1, 0)
                ' Unlike the other glue modes, both fixed marks pass True and 270.
                If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                    DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    DrawSignatureMark(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        ' RadioSg adds marks on (1,1) and (2,1) shifted by plus half of
                        ' StripHeightLimit, and RadioSd adds marks on the same pairs shifted by
                        ' minus half of it. With RadioSgd checked, each of those pairs therefore
                        ' gets two marks, one offset each way. For example, a limit of 8 gives
                        ' offsets of +4 and -4.
                        AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, SettingsExport.SettingsExporter.StripHeightLimit / 2, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, SettingsExport.SettingsExporter.StripHeightLimit / 2, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        ' The index-0 pairs are not shifted. Every AddSignatureMarks call in this
                        ' mode passes 0 as its last argument.
                        AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        ' The RadioSd calls on second index 2 also have no offset, so only the
                        ' second-index-1 pairs are split by half of StripHeightLimit.
                        AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        ' This is the negative half of the vertical split. Deleting either half
                        ' would leave the marks from one radio group centred while the other
                        ' group's marks stay displaced.
                        AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExport.SettingsExporter.StripHeightLimit / 2, 0)
                    End If
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then
                        AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExport.SettingsExporter.StripHeightLimit / 2, 0)
                    End If
                End If
            End If
        End If
    End Sub
End Module
End Namespace
