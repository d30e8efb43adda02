' Draws the strip rectangles and signature marks for one sheet layout, chosen by the code string
' "C2P", "C4P" or "C8P", which gives one, two or four strip pairs. Strip rectangles come first and
' are drawn for every recognised code. The edge switch on the Znaczniki_Sygnatura form then picks
' one of two mark paths. With the switch off, AddSignatureMarks places marks with alternating 0
' and 180 degree rotations. With it on, DrawSignatureMark places marks at fixed indices, gated by
' the RadioSg, RadioSd and RadioSgd options and shifted by half of SettingsExporter.XPosition; any
' other code string draws nothing.
Imports Devcomponents.DotNetBar
Imports System.Math
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer


    ''' <summary>
    ''' d and e are never read here; they are passed unchanged to every mark call. i selects the
    ''' layout and must match one of the three codes exactly as the comparisons are written.
    ''' </summary>
    Public Sub DrawSignature2(ByVal d As Int32, ByVal e As Int32, ByVal i As String)
        ' C2P draws strip index 1 twice, at minus and plus half of StripHeightLimit, so the pair
        ' is centred on zero. For example, a limit of 20 gives offsets -10 and +10. The second
        ' argument is always 1.
        If i = "C2P" Then : DrawStripRectangle(1, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2) : DrawStripRectangle(1, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2) : End If
        ' C4P repeats the centred pair for strip indices 1 and 2, giving four rectangles.
        If i = "C4P" Then : DrawStripRectangle(1, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2) : DrawStripRectangle(2, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2) : DrawStripRectangle(1, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2) : DrawStripRectangle(2, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2) : End If
        ' C8P covers strip indices 1 to 4, drawing all negative offsets before all positive ones,
        ' eight rectangles in total.
        If i = "C8P" Then : DrawStripRectangle(1, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2) : DrawStripRectangle(2, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2) : DrawStripRectangle(3, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2) : DrawStripRectangle(4, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2) : DrawStripRectangle(1, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2) : DrawStripRectangle(2, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2) : DrawStripRectangle(3, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2) : DrawStripRectangle(4, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2) : End If
        ' The switch value is read here and again for the edge path below. The two conditions are
        ' opposites, so for a recognised code exactly one mark path runs after the strips.
        If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
            If i = "C2P" Then
                ' C2P gets a single mark at position 1 with the flag False, no offsets and no
                ' rotation.
                AddSignatureMarks(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
            If i = "C4P" Then
                AddSignatureMarks(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                ' Even positions get the flag True and a 180 degree rotation; odd positions get
                ' False and 0.
                AddSignatureMarks(d, e, 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If i = "C8P" Then
                ' C8P continues the odd and even alternation over four positions: 1 and 3 at 0
                ' degrees, 2 and 4 at 180.
                AddSignatureMarks(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                AddSignatureMarks(d, e, 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                AddSignatureMarks(d, e, 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                AddSignatureMarks(d, e, 4, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If

        End If
        ' On the edge path, RadioSgd enables both mark groups. RadioSg alone enables only the
        ' index 1 marks, plus index 3 in C8P. RadioSd alone enables only the index 0, 2 and 4
        ' marks. With none checked, only the strips appear. Because Or does not short-circuit,
        ' both radio states are read on every test.
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
            If i = "C2P" Then
                ' Each index is drawn as a pair: sub-index 1 with the flag False and sub-index 2
                ' with the flag True, here both rotated 270.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                ' The index 0 pair uses the same 270 degree rotation and zero offsets as index 1.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                ' The sign of XPosition decides how many index 2 marks there are and on which side
                ' each one sits.
                If SettingsExport.SettingsExporter.XPosition > 0 Then
                    ' A positive XPosition gives each sub-index two marks, rotated 90 at
                    ' -XPosition/2 and 270 at +XPosition/2. For example, XPosition 10 puts
                    ' sub-index 1 at -5 (90) and +5 (270), and sub-index 2 at +5 (270) and -5
                    ' (90).
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                Else
                    ' A zero or negative XPosition gives one mark per sub-index: sub-index 1 at
                    ' -XPosition/2 rotated 270 and sub-index 2 at +XPosition/2 rotated 90. For
                    ' example, XPosition -10 puts sub-index 1 at +5 and sub-index 2 at -5. At
                    ' zero, both sit at offset 0.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                End If
                ' The index 4 pair is rotated 90 with no offset and does not depend on XPosition.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If
            ' The C4P edge branch issues the same calls, in the same order, as C2P. The two
            ' layouts differ only in their strip rectangles and in the switch-off path, so an edge
            ' mark change needed in both must be made in both copies.
            If i = "C4P" Then
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                ' The same XPosition split as in C2P: four index 2 marks when positive, two
                ' otherwise.
                If SettingsExport.SettingsExporter.XPosition > 0 Then
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                Else
                    ' This is the single-pair case for zero or negative XPosition, with the same
                    ' rotation and offset pairing as C2P.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                End If
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If
            ' C8P adds an index 3 pair to the RadioSg group; its RadioSd marks match the smaller
            ' layouts.
            If i = "C8P" Then
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                ' The index 3 pair follows the index 1 pattern: flags False then True, both
                ' rotated 270, no offsets.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                ' The RadioSd group starts with index 0, as in the other layouts.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                ' The XPosition split is repeated unchanged for the index 2 marks.
                If SettingsExport.SettingsExporter.XPosition > 0 Then
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                Else
                    ' With XPosition at or below zero, the same two index 2 marks are drawn as in
                    ' the other layouts.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
                End If
                ' The index 4 pair is drawn last, rotated 90 with no offset, closing the C8P edge
                ' marks.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If
        End If
    End Sub

End Module
End Namespace
