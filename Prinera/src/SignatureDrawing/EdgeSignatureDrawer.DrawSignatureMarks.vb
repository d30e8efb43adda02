' Draws signature marks by matching two shared values, ImpositionState.BlankCellText and
' LayoutCalculator.Mode, against strings fetched from StringTable. Each of the four matching cases
' draws a pair of glue strips. It then reads settings live from the Znaczniki_Sygnatura form and
' makes either one DrawSignatureMark call or up to four AddSignatureMarks calls. The Mode value
' decides the marks' orientation. The two BlankCellText values lead to identical drawing.
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

    ''' <summary>
    ''' d and e play no part in any decision here; they are passed unchanged to every mark call. If
    ''' no case matches, nothing is drawn.
    ''' </summary>
    Public Sub DrawSignatureMarks(ByVal d As Integer, ByVal e As Integer)
        ' The strings are compared with VB "=", so they must match exactly under the module's
        ' Option Compare setting. VB "And" does not short-circuit, so both lookups run on every
        ' call.
        If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) And Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76194) Then
            ' The strips sit at minus and plus half of XPosition, symmetric about zero: an
            ' XPosition of 40 gives -20 and 20. "/" yields a Double, so an XPosition of 41 gives
            ' ±20.5 before DrawGlueStrip's parameter type applies.
            DrawGlueStrip(1, 1, -SettingsExport.SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 1, SettingsExport.SettingsExporter.XPosition / 2)
            ' With the toggle off, a single mark rotated 270 is drawn. Every AddSignatureMarks
            ' branch requires the toggle on, so the two paths never both run in one block.
            If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                DrawSignatureMark(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            End If
            ' RadioSd or RadioSgd adds the 180-degree pair, which passes 1 as the fourth argument.
            ' RadioSgd also appears in the RadioSg tests below, so selecting it draws all four
            ' marks.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then
                AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then
                AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            ' RadioSg or RadioSgd adds the 0-degree pair, which passes 0 as the fourth argument.
            ' Each pair is a True call with 1 and a False call with 2.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then
                AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then
                AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
        End If
        ' The other Mode gets the same glue strips, but the single mark turns to 90 and passes
        ' False. The radio buttons also swap roles: RadioSg now selects the 180-degree pair and
        ' RadioSd the 0-degree pair.
        If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) And Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76204) Then
            DrawGlueStrip(1, 1, -SettingsExport.SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 1, SettingsExport.SettingsExporter.XPosition / 2)
            If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then
                AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then
                AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then
                AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then
                AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
        End If
        ' This repeats the first case's body exactly for the other BlankCellText lookup. An edit
        ' to either block must be copied to its twin to keep the drawing alike.
        If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) And Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76194) Then
            DrawGlueStrip(1, 1, -SettingsExport.SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 1, SettingsExport.SettingsExporter.XPosition / 2)
            If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                DrawSignatureMark(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then
                AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then
                AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then
                AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then
                AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
        End If
        ' This mirrors the second case. Unless the looked-up strings coincide, at most one of the
        ' four blocks runs per call.
        If App.Geometry.ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) And Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76204) Then
            DrawGlueStrip(1, 1, -SettingsExport.SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 1, SettingsExport.SettingsExporter.XPosition / 2)
            If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then
                AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then
                AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then
                AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
            ' With the toggle on and none of RadioSd, RadioSg or RadioSgd checked, every block
            ' draws only its glue strips.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then
                AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
        End If
    End Sub

End Module
End Namespace
