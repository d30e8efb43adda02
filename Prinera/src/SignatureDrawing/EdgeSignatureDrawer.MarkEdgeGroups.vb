' Draws signature and strip marks for a sheet, taking its choices from shared state rather than
' from arguments. Each of the two dispatchers first compares ImpositionState.BlankCellText with a
' looked-up string. It then compares LayoutCalculator.Mode with a run of looked-up strings and
' forwards its integer arguments to the routine that matches. Each of the four MarkEdgeGroup
' routines draws a pair of strip rectangles placed symmetrically about zero. It then reads the
' Znaczniki_Sygnatura form to choose between one AddSignatureMarks call and a set of paired
' DrawSignatureMark calls. Nothing is kept between calls, so each call reads the form and global
' state afresh.
Namespace SignatureDrawing
Friend Partial Module EdgeSignatureDrawer

    ''' <summary>
    ''' The Mode checks are separate Ifs rather than ElseIf, so each one is tested on every call.
    ''' Nothing is drawn when the BlankCellText gate fails or when no Mode key matches. The first
    ''' four targets receive d and e, and the last four receive d, i and k.
    ''' </summary>
    Public Sub DispatchFirstMarkGroup(d As Integer, e As Integer, i As Integer, k As Integer)
        ' This gate wraps the whole dispatch, so a different BlankCellText skips every Mode check
        ' below.
        If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76214) Then
                MarkEdgeGroupOne(d, e)
            End If
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76232) Then
                MarkEdgeGroupTwo(d, e)
            End If
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76250) Then
                MarkEdgeGroupThree(d, e)
            End If
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76268) Then
                MarkEdgeGroupFour(d, e)
            End If
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76286) Then
                ' From this route on, the targets take (d, i, k), and e is not forwarded.
                DrawEdgeMarksAscending(d, i, k)
            End If
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76330) Then
                DrawEdgeMarksDescending(d, i, k)
            End If
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76374) Then
                DrawEdgeMarksMixed(d, i, k)
            End If
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76416) Then
                DrawPieceEdgeMarks(d, i, k)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same shape as DispatchFirstMarkGroup, but gated on a different BlankCellText key and routing
    ''' to cell and signature drawers.
    ''' </summary>
    Public Sub DispatchSecondMarkGroup(d As Integer, e As Integer, i As Integer, k As Integer)
        If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76458) Then
                DrawCellMarks(d, e)
            End If
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76476) Then
                DrawLowerCellMarks(d, e)
            End If
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76494) Then
                DrawUpperCellMarks(d, e)
            End If
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76512) Then
                DrawCenterCellMarks(d, e)
            End If
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76530) Then
                DrawEdgeSignatures3(d, i, k)
            End If
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76574) Then
                DrawEdgeSignaturesRotated(d, i, k)
            End If
            ' Mode key 76268 also selects MarkEdgeGroupFour in DispatchFirstMarkGroup. Which
            ' routine runs for that mode depends on which BlankCellText gate passes.
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76268) Then
                DrawCellSignatures(d, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Strips are drawn with first arguments (2, 1). With the edge flag off, one AddSignatureMarks
    ''' call is made with True and angle 180. With it on, RadioSg gates position group 1 at 270, and
    ''' RadioSd gates group 2 at 90 and group 0 at 270.
    ''' </summary>
    Public Sub MarkEdgeGroupOne(d As Integer, e As Integer)
        ' The two rectangles are offset by minus and plus half of StripHeightLimit, so they are
        ' centred on zero. A limit of 8 gives offsets -4 and 4. Dividing by 2.0F keeps the
        ' fraction, so a limit of 5 gives -2.5 and 2.5.
        DrawStripRectangle(2, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2.0F)
        DrawStripRectangle(2, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2.0F)
        ' Strips are drawn in every case. Only the signature marks depend on the edge flag: off
        ' leads to AddSignatureMarks, and on leads to the radio-gated DrawSignatureMark calls
        ' below.
        If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
            AddSignatureMarks(d, e, 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
        End If
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
            ' Each position group is drawn as a pair, with second argument 1 paired with False and
            ' 2 paired with True. RadioSgd satisfies every condition in this block, so it yields
            ' all six marks. RadioSg or RadioSd alone yields only the groups it gates.
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Differs from MarkEdgeGroupOne in three ways: the strips use (1, 1), the flag-off call passes
    ''' False with angle 0, and position group 1 is rotated 90 instead of 270.
    ''' </summary>
    Public Sub MarkEdgeGroupTwo(d As Integer, e As Integer)
        DrawStripRectangle(1, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2.0F)
        DrawStripRectangle(1, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2.0F)
        If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
            AddSignatureMarks(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
        End If
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                ' Group 1 is drawn at 90 here, so with RadioSgd all pairs except group 0 share one
                ' rotation.
                DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same strip arguments as MarkEdgeGroupOne, but the flag-off call passes False with
    ''' angle 0. The radio roles are swapped: RadioSd gates position group 1, while RadioSg gates
    ''' groups 2 and 0.
    ''' </summary>
    Public Sub MarkEdgeGroupThree(d As Integer, e As Integer)
        DrawStripRectangle(2, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2.0F)
        DrawStripRectangle(2, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2.0F)
        If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
            AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
        End If
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
            ' RadioSd, not RadioSg, selects group 1 in this routine. This is the reverse of
            ' MarkEdgeGroupOne.
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Strips use (1, 1) and the flag-off call passes True with 180, as in MarkEdgeGroupOne. The
    ''' radio roles are swapped as in MarkEdgeGroupThree, and group 1 is rotated 90 as in
    ''' MarkEdgeGroupTwo.
    ''' </summary>
    Public Sub MarkEdgeGroupFour(d As Integer, e As Integer)
        DrawStripRectangle(1, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2.0F)
        DrawStripRectangle(1, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2.0F)
        If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
            AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
        End If
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
            ' Under RadioSd alone, only the group 1 pair is drawn. Under RadioSg alone, the four
            ' marks of groups 2 and 0 are drawn.
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                ' Position group 0 is drawn at 270 in all four routines, and group 2 at 90,
                ' whichever radio gates them. Only group 1's rotation and gate vary between
                ' routines.
                DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            End If
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            End If
        End If
    End Sub

End Module
End Namespace
