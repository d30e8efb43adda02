
' Draws edge signature marks for one of two layouts, chosen by comparing a string argument with
' two string-table entries. Each procedure first draws strip rectangles at plus and minus half the
' strip height limit, then adds marks in one of two ways. When the on-edge switch is off, it makes
' AddSignatureMarks calls; when the switch is on, it makes DrawSignatureMark calls filtered by
' three radio buttons. Both procedures make the same strip and AddSignatureMarks calls for the
' second layout. They differ in which strip index the first layout uses and in the rotation angles
' passed for the on-edge marks. Both read live state from the default form instance, so that
' form's controls must be set before either procedure is called.
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

#Region "Znaczniki"

    ''' <summary>
    ''' Passes d and e unchanged to every mark call, and draws nothing when i matches neither
    ''' string-table entry. The two layout tests are separate If blocks rather than ElseIf.
    ''' </summary>
    Public Sub DrawEdgeSignatures3(d As Integer, e As Integer, i As String)




        ' In the first layout only strip index 2 is drawn, and at most one AddSignatureMarks call
        ' is made.
        If i = StringTable.StringTable.LookupString(77232) Then

            ' The limit is halved with the / operator, which yields a Double; with a limit of 10,
            ' these two calls place strip 2 at offsets -5 and 5.
            DrawStripRectangle(2, 1, -(SettingsExport.SettingsExporter.StripHeightLimit / 2))
            DrawStripRectangle(2, 1, (SettingsExport.SettingsExporter.StripHeightLimit / 2))
            ' This test and the next one are exact opposites, so exactly one branch runs: either
            ' marks added off the edge with rotation 0, or marks drawn on the edge.
            If Not (My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True) Then
                AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

                ' RadioSgd enables both groups of marks. The two index-1 marks follow RadioSd or
                ' RadioSgd, and the four index-0 and index-2 marks follow RadioSg or RadioSgd.
                ' With none of the three checked, nothing is drawn on the edge.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 1, 1, Nothing, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                ' In this layout only the index-2 marks are rotated 90; the index-0 and index-1
                ' marks use 270.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 1, Nothing, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)

            End If
        End If
        ' In the second layout strips 2 and 1 are both drawn at both offsets, and both procedures
        ' make identical strip and AddSignatureMarks calls here.
        If i = StringTable.StringTable.LookupString(77242) Then

            DrawStripRectangle(2, 1, -(SettingsExport.SettingsExporter.StripHeightLimit / 2))
            DrawStripRectangle(1, 1, -(SettingsExport.SettingsExporter.StripHeightLimit / 2))
            DrawStripRectangle(2, 1, (SettingsExport.SettingsExporter.StripHeightLimit / 2))
            DrawStripRectangle(1, 1, (SettingsExport.SettingsExporter.StripHeightLimit / 2))
            If Not (My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True) Then
                ' The two off-edge calls differ in strip, flag and angle: strip 2 is unrotated
                ' with False, and strip 1 is rotated 180 with True.
                AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

                ' Unlike the first layout, the second index-1 mark below is rotated 90 instead of
                ' 270.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 1, Nothing, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Has the same inputs and control flow as DrawEdgeSignatures3; only the strip indices and
    ''' rotation angles differ per layout.
    ''' </summary>
    Public Sub DrawEdgeSignaturesAlternate(d As Integer, e As Integer, i As String)

        If i = StringTable.StringTable.LookupString(77232) Then


            ' In this first layout strip 1 replaces strip 2, so the single off-edge call below
            ' uses strip 1 rotated 180 with True.
            DrawStripRectangle(1, 1, -(SettingsExport.SettingsExporter.StripHeightLimit / 2))
            DrawStripRectangle(1, 1, (SettingsExport.SettingsExporter.StripHeightLimit / 2))

            If Not (My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True) Then
                AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

                ' Here both index-1 marks and both index-2 marks are rotated 90, while the index-0
                ' marks stay at 270.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)


            End If
        End If
        If i = StringTable.StringTable.LookupString(77242) Then


            ' These strip calls and the AddSignatureMarks calls below match the second layout in
            ' DrawEdgeSignatures3.
            DrawStripRectangle(2, 1, -(SettingsExport.SettingsExporter.StripHeightLimit / 2))
            DrawStripRectangle(1, 1, -(SettingsExport.SettingsExporter.StripHeightLimit / 2))
            DrawStripRectangle(2, 1, (SettingsExport.SettingsExporter.StripHeightLimit / 2))
            DrawStripRectangle(1, 1, (SettingsExport.SettingsExporter.StripHeightLimit / 2))
            If Not (My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True) Then
                AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

                ' Compared with DrawEdgeSignatures3, the index-1 rotations are swapped: the first
                ' mark uses 90 and the second uses 270.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 1, 1, Nothing, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)


            End If
        End If

    End Sub

#End Region



End Module
End Namespace
