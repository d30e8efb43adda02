' Chooses a signature-drawing routine from two pieces of shared state, then draws strip rectangles
' and signature marks. Each dispatcher first requires ImpositionState.BlankCellText to equal one
' table string. It then compares LayoutCalculator.Mode with a series of table strings and forwards
' its arguments to each drawer whose key matches. The two variant drawers branch on their string
' argument and draw strips at half of SettingsExporter.StripHeightLimit on either side. They then
' read the Znaczniki_Sygnatura form to choose between AddSignatureMarks and individual
' DrawSignatureMark calls.
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

    ''' <summary>
    ''' Does nothing unless the BlankCellText guard matches. Every Mode test below is then
    ''' evaluated, because they are separate If blocks rather than an ElseIf chain, so if two keys
    ''' looked up the same text, both drawers would run.
    ''' </summary>
    Sub DispatchFirstSignatureGroup(ByVal d As Integer, ByVal e As Integer, ByVal i As Integer, ByVal k As Integer, ByVal o As String)
        If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
            ' The first four modes forward d, e and o, so i and k go unused for them; the last
            ' four forward d, i, k and o, leaving e unused.
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76214) Then
                DrawSignatureVariantA(d, e, o)
            End If

            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76232) Then
                DrawSignatureVariantB(d, e, o)
            End If

            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76250) Then
                DrawEdgeSignatures3(d, e, o)
            End If

            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76268) Then
                DrawEdgeSignaturesAlternate(d, e, o)
            End If

            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76286) Then
                DrawEdgeMarks3(d, i, k, o)
            End If

            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76330) Then
                DrawEdgeMarksMirrored(d, i, k, o)
            End If
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76374) Then
                DrawEdgeMarks2(d, i, k, o)
            End If

            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76416) Then
                DrawOppositeEdgeMarks(d, i, k, o)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same structure as DispatchFirstSignatureGroup, gated by a different BlankCellText key.
    ''' DrawEdgeMarks and DrawEdgeMarksMirrored are called here with three arguments and elsewhere
    ''' with four, so the argument list also decides which routine runs.
    ''' </summary>
    Sub DispatchSecondSignatureGroup(ByVal d As Integer, ByVal e As Integer, ByVal i As Integer, ByVal k As Integer, ByVal o As String)
        If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76458) Then
                DrawEdgeMarks(d, e, o)
            End If

            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76476) Then
                DrawEdgeMarksMirrored(d, e, o)
            End If

            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76494) Then
                DrawSignatureOnEdges(d, e, o)
            End If

            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76512) Then
                DrawSignatureOnEdgesAlt(d, e, o)
            End If

            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76530) Then
                DrawEdgeMarks(d, i, k, o)
            End If

            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76574) Then
                DrawEdgeMarksAlternate(d, i, k, o)
            End If
            ' Mode key 76268 also appears in the first dispatcher, where it calls
            ' DrawEdgeSignaturesAlternate; here it calls DrawEdgeSignatures2, so the drawer
            ' depends on which BlankCellText guard matched.
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76268) Then
                DrawEdgeSignatures2(d, e, o)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Called for mode key 76214. The i argument is compared with two table strings, and if it
    ''' equals neither, nothing is drawn.
    ''' </summary>
    Sub DrawSignatureVariantA(ByVal d As Integer, ByVal e As Integer, ByVal i As String)
        If i = StringTable.StringTable.LookupString(77232) Then
            ' Strips sit symmetrically at minus and plus half of StripHeightLimit; / always yields
            ' a Double, so a limit of 7 gives offsets -3.5 and 3.5 before any conversion to
            ' DrawStripRectangle's parameter type.
            DrawStripRectangle(2, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(2, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
            ' The two sb_SygnaturaNaKrawedzi tests are separate statements rather than If/Else.
            ' With False, one AddSignatureMarks call adds position 2 with True and final argument
            ' 180; with True, the individual DrawSignatureMark calls below run instead.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then AddSignatureMarks(d, e, 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                ' RadioSg or RadioSgd adds the two marks whose third argument is 1, and RadioSd or
                ' RadioSgd adds the four with 0 and 2, so RadioSgd draws all six. In each pair,
                ' the fourth argument goes 1 then 2 with the Boolean False then True.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                ' Both position-1 marks take 270 here, while the 77242 branch gives the first one
                ' 90, and DrawSignatureVariantB's 77232 branch gives both 90.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                ' In all four branches of both variants, the 0-position marks take 270 and the
                ' 2-position marks take 90.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If
        End If
        ' For key 77242, strips are drawn at positions 2 and 1 on both sides, negative offsets
        ' first. Without edge signatures, AddSignatureMarks runs for both positions: position 2
        ' with True and 180, position 1 with False and 0.
        If i = StringTable.StringTable.LookupString(77242) Then
            DrawStripRectangle(2, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(1, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2) ' z lewej dla strony sg
            DrawStripRectangle(2, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(1, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
                AddSignatureMarks(d, e, 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                AddSignatureMarks(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Called for mode key 76232. Where variant A's single-strip branch uses position 2 with True
    ''' and 180, this one uses position 1 with False and 0, and the two-strip branch handles
    ''' position 1 before 2.
    ''' </summary>
    Sub DrawSignatureVariantB(ByVal d As Integer, ByVal e As Integer, ByVal i As String)
        If i = StringTable.StringTable.LookupString(77232) Then
            DrawStripRectangle(1, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(1, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then AddSignatureMarks(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                ' Unlike variant A's 77232 branch, both position-1 marks take 90 here.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If
        End If
        ' The edge-signature calls here match variant A's 77242 branch exactly. Only the order of
        ' strips and AddSignatureMarks calls differs, with position 1 before position 2.
        If i = StringTable.StringTable.LookupString(77242) Then
            DrawStripRectangle(1, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(2, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2) ' z lewej dla strony sg
            DrawStripRectangle(1, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
            DrawStripRectangle(2, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
                AddSignatureMarks(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                AddSignatureMarks(d, e, 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If
        End If
    End Sub


End Module
End Namespace
