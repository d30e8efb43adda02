' Draws the marks for the left and right edges, with both methods following one pattern. Each
' first draws two strip rectangles placed symmetrically about zero. It then makes either a single
' AddSignatureMarks call or a set of DrawSignatureMark calls. Which branch runs, and which of the
' eight edge calls fire, depends only on controls of the Znaczniki_Sygnatura default form
' instance. Those controls are shared state, read at call time.
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer
    ''' <summary>
    ''' The strip offsets are plus and minus half of StripHeightLimit, so a limit of 10 places the
    ''' two rectangles at -5 and 5. The leading 4 here matches the index passed to AddSignatureMarks
    ''' below.
    ''' </summary>
    Public Sub DrawLeftSignatureMarks(ByVal d As Integer, ByVal e As Integer)
        DrawStripRectangle(4, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2.0F)
        DrawStripRectangle(4, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2.0F)
        ' Value is read twice, but the two If blocks test opposite conditions, so exactly one
        ' branch runs per call.
        If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
            AddSignatureMarks(d, e, 4, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F, 180)
        End If
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
            ' Indices 0 and 4 fire for RadioSd or RadioSgd, and indices 1 and 3 fire for RadioSg
            ' or RadioSgd; index 2 is never passed. With only RadioSg checked, four calls run: 1
            ' and 3, once per group. With RadioSgd checked, all eight run. Index 4 gets 90 while
            ' the others get 270.
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F, 270)
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F, 270)
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F, 270)
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F, 90)

            ' This group repeats the one above with 1 and False in place of 2 and True.
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F, 270)
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F, 270)
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F, 270)
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F, 90)
        End If
    End Sub
    ''' <summary>
    ''' Mirrors DrawLeftSignatureMarks, using index 1 instead of 4 for the strip rectangles and for
    ''' AddSignatureMarks.
    ''' </summary>
    Public Sub DrawRightSignatureMarks(ByVal d As Integer, ByVal e As Integer)
        DrawStripRectangle(1, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2.0F)
        DrawStripRectangle(1, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2.0F)
        ' With the edge option off, one AddSignatureMarks call runs with False where the left side
        ' passes True, and both sides pass 180.
        If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
            AddSignatureMarks(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F, 180)
        End If
        ' The edge branch makes exactly the same eight gated calls as the left side, so a change
        ' to one side's edge layout needs the same change here.
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F, 270)
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F, 270)
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F, 270)
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F, 90)

            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F, 270)
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F, 270)
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F, 270)
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F, 90)
        End If
    End Sub
End Module
End Namespace
