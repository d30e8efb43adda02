' Draws the signature marks for the current imposition by checking the blank-cell text and the
' layout mode, each against two looked-up strings. Each matching pair first draws a strip and then
' places marks through AddSignatureMarks or DrawSignatureMark. The edge switch and the three radio
' buttons on the Znaczniki_Sygnatura form decide which of those calls run. d and e are passed
' unchanged to every mark call.
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer
    ''' <summary>
    ''' All four conditions are tested in turn with no Else, and VB's non-short-circuit And
    ''' evaluates both sides of each test.
    ''' </summary>
    Public Sub DrawSignatureMarks(ByVal d As Integer, ByVal e As Integer)
        If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(&H18F8) And _
        Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(&H12952) Then
            Call DrawStripRectangle(1, 0, 0)
            ' With the edge switch off, the strip gets one unrotated set from AddSignatureMarks,
            ' and the radio buttons are ignored.
            If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then Call AddSignatureMarks(d, e, 1, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            ' RadioSgd passes both this test and the next, so it draws both edge marks, one at 90
            ' degrees and one at 270. RadioSg alone draws only this one.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then Call DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then Call DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
        End If
        If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(&H18F8) And _
        Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(&H1297A) Then
            Call DrawStripRectangle(1, 1, 0)
            ' This branch follows the first one's pattern for the other mode, but the unrotated
            ' set is turned to 180 degrees. Here RadioSg gives the 270 degree mark and RadioSd the
            ' 90 degree one, the reverse of the first branch.
            If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then Call AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then Call DrawSignatureMark(d, e, 0, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then Call DrawSignatureMark(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)

        End If

        If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(&H1898) And _
        Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(&H12952) Then
            ' For the second text value a glue strip is drawn instead of a rectangle strip, and
            ' the switch roles flip. Off draws one rotated mark, and on adds unrotated mark sets
            ' for each radio choice.
            Call DrawGlueStrip(0, 1, 0)
            If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then Call DrawSignatureMark(d, e, 0, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then Call AddSignatureMarks(d, e, 1, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then Call AddSignatureMarks(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)

        End If
        If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(&H1898) And _
        Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(&H1297A) Then
            Call DrawGlueStrip(1, 1, 0)
            If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then Call DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            ' Both edge choices here add sets turned 180 degrees. They differ only in the fourth
            ' argument, 1 for RadioSg and 0 for RadioSd.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then Call AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then Call AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
        End If

    End Sub
End Module
End Namespace
