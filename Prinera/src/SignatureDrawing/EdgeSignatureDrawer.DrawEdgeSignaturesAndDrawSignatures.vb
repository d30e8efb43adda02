' Places signature marks, plus glue strips or strip rectangles, for the current imposition, using
' controls on the Znaczniki_Sygnatura form to choose which marks appear. DrawEdgeSignatures is a
' chain of six independent If blocks. Each block fires only when ImpositionState.BlankCellText,
' LayoutCalculator.Mode and the argument o all equal entries fetched from StringTable, so a
' combination that matches none of them draws nothing. Inside a block, two shape calls come first.
' The sb_SygnaturaNaKrawedzi switch and the RadioSd, RadioSg and RadioSgd buttons then pick which
' DrawSignatureMark or AddSignatureMarks calls run. DrawSignatures is a separate entry point that
' hands its arguments to two dispatch routines in turn.
Imports App.Geometry
Imports Imposition
Imports SettingsExport

Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer


    ''' <summary>
    ''' Returns nothing; its whole effect is the drawing calls it makes. In the first four blocks, d
    ''' and e go unchanged into every mark call and i and k are ignored. In the last two blocks, e
    ''' is ignored and the first two mark arguments are rebuilt from d, i and k. The form controls
    ''' are read again at every test, so they must be set before the call. The blocks are not
    ''' chained with ElseIf, so each condition is tested on its own.
    ''' </summary>
    Sub DrawEdgeSignatures(ByVal d As Integer, ByVal e As Integer, ByVal i As Integer, k As Integer, o As String)

        '**********************************************************************************************************************************************************************************************************************
        '********************************Arkusz_2_zagiecia_Biegunowo***********************************************************************************************************************************************************
        '**********************************************************************************************************************************************************************************************************************
        'Biegunowo
        If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) And LayoutCalculator.Mode = StringTable.StringTable.LookupString(76194) AndAlso o = StringTable.StringTable.LookupString(77222) Then

            ' The entry test groups as (BlankCellText And Mode) AndAlso o, because And and AndAlso
            ' share precedence and group left to right. So the o lookup is skipped when either of
            ' the first two differs, although both of those are always evaluated. The two glue
            ' strips are placed symmetrically, and / divides in floating point: an XPosition of 7
            ' gives offsets of -3.5 and 3.5.
            DrawGlueStrip(1, 1, -(SettingsExporter.XPosition / 2))
            DrawGlueStrip(1, 1, (SettingsExporter.XPosition / 2))

            ' With the edge switch off, this single mark is the only one drawn: DrawSignatureMark
            ' with the True flag at 270. Every AddSignatureMarks call below needs the switch on,
            ' so the two paths never mix within a block.
            If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                DrawSignatureMark(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            End If

            ' With the switch on, the radio buttons pick the marks. RadioSd enables the pair at
            ' (1,1) and (2,1) at 180, RadioSg the pair at (1,0) and (2,0) at 0, and RadioSgd both
            ' pairs. If the switch is on but none of the three is checked, only the glue strips
            ' are drawn. The flag is True for the first mark of each pair and False for the
            ' second.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If

            ' Second pair, enabled by RadioSg or RadioSgd, drawn at angle 0.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If

        End If

        ' Same sheet entry and glue strips as the block above, but for the other Mode entry. Here
        ' the lone mark uses the False flag at 90, and the radio roles swap. RadioSg now enables
        ' the (1,1)/(2,1) pair at 180, and RadioSd the (1,0)/(2,0) pair at 0.
        If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) And LayoutCalculator.Mode = StringTable.StringTable.LookupString(76204) AndAlso o = StringTable.StringTable.LookupString(77222) Then

            DrawGlueStrip(1, 1, -(SettingsExporter.XPosition / 2))
            DrawGlueStrip(1, 1, (SettingsExporter.XPosition / 2))

            If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If

            ' RadioSd side of the swapped gating, drawn at 0 like the (1,0)/(2,0) pair in the
            ' block above.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If

        End If

        '**********************************************************************************************************************************************************************************************************************
        '********************************Arkusz_2_zagiecia_Popunkt***********************************************************************************************************************************************************
        '**********************************************************************************************************************************************************************************************************************
        'Popunkt
        If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) And LayoutCalculator.Mode = StringTable.StringTable.LookupString(76194) AndAlso o = StringTable.StringTable.LookupString(77222) Then

            ' Strips, lone mark and radio gating match the first Biegunowo block exactly. The only
            ' difference is that all four edge marks use angle 0, so the RadioSd pair is not
            ' turned to 180 here.
            DrawGlueStrip(1, 1, -(SettingsExporter.XPosition / 2))
            DrawGlueStrip(1, 1, (SettingsExporter.XPosition / 2))

            If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                DrawSignatureMark(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If

        End If

        ' Mirrors the second Biegunowo block: the lone mark is False at 90 and RadioSg gates the
        ' (1,1)/(2,1) pair. The difference is that all four edge marks use 180, including the
        ' RadioSd pair that Biegunowo draws at 0.
        If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) And LayoutCalculator.Mode = StringTable.StringTable.LookupString(76204) AndAlso o = StringTable.StringTable.LookupString(77222) Then

            DrawGlueStrip(1, 1, -(SettingsExporter.XPosition / 2))
            DrawGlueStrip(1, 1, (SettingsExporter.XPosition / 2))

            If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If

            ' RadioSd pair, drawn here at 180 rather than 0.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If

        End If

        '**********************************************************************************************************************************************************************************************************************
        '********************************Arkusz_Druk_Odwracany********************************************************************************************************************************************************************
        '**********************************************************************************************************************************************************************************************************************

        If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) And LayoutCalculator.Mode = StringTable.StringTable.LookupString(76114) AndAlso o = StringTable.StringTable.LookupString(77222) Then

            ' Glue strips give way to two strip rectangles, (2,1,0) then (1,1,0). Marks are
            ' indexed differently in these last two blocks. The first argument is (d - 1) * 2 + 1,
            ' which maps d = 1, 2, 3 to 1, 3, 5. The second is i * 2 + k, so i = 2 and k = 1 give
            ' 5.
            DrawStripRectangle(2, 1, 0)
            DrawStripRectangle(1, 1, 0)

            'Strona1
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
                ' The roles of the two mark routines are inverted compared with the earlier
                ' blocks. With the edge switch off, AddSignatureMarks places marks at (2,1) and
                ' (1,1), both at 180, whatever the radio buttons say. With the switch on,
                ' DrawSignatureMark is used instead.
                AddSignatureMarks((d - 1) * 2 + 1, (i * 2) + k, 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
                AddSignatureMarks((d - 1) * 2 + 1, (i * 2) + k, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If

            ' Switch on: RadioSd adds unshifted marks at (2,1) at 270 and at (0,1) at 90. RadioSg
            ' adds two marks at (1,1), shifted by +XPosition / 2 at 270 and by -XPosition / 2 at
            ' 90. RadioSgd draws all four.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMark((d - 1) * 2 + 1, (i * 2) + k, 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                ' The positive half-offset goes in the seventh argument; its negative twin follows
                ' with the opposite angle.
                DrawSignatureMark((d - 1) * 2 + 1, (i * 2) + k, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, (SettingsExporter.XPosition / 2), 0, 270)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMark((d - 1) * 2 + 1, (i * 2) + k, 0, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMark((d - 1) * 2 + 1, (i * 2) + k, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -(SettingsExporter.XPosition / 2), 0, 90)
            End If

        End If

        ' Compared with the block above, the edge-off pair swaps its flags to False then True.
        ' Under RadioSd, the (2,1) mark turns to 90 and the (0,1) mark to 270. The RadioSg marks
        ' at (1,1) keep the same offsets and angles.
        If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) And LayoutCalculator.Mode = StringTable.StringTable.LookupString(76154) AndAlso o = StringTable.StringTable.LookupString(77222) Then

            DrawStripRectangle(2, 1, 0)
            DrawStripRectangle(1, 1, 0)

            'Strona1
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
                AddSignatureMarks((d - 1) * 2 + 1, (i * 2) + k, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
                AddSignatureMarks((d - 1) * 2 + 1, (i * 2) + k, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMark((d - 1) * 2 + 1, (i * 2) + k, 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMark((d - 1) * 2 + 1, (i * 2) + k, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, (SettingsExporter.XPosition / 2), 0, 270)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMark((d - 1) * 2 + 1, (i * 2) + k, 0, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True) Then
                DrawSignatureMark((d - 1) * 2 + 1, (i * 2) + k, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -(SettingsExporter.XPosition / 2), 0, 90)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Does no drawing itself. It forwards all five arguments unchanged to
    ''' DispatchFirstSignatureGroup and then to DispatchSecondSignatureGroup, so the first group's
    ''' calls finish before the second starts.
    ''' </summary>
    Sub DrawSignatures(ByVal d As Integer, ByVal e As Integer, ByVal i As Integer, k As Integer, o As String)
        DispatchFirstSignatureGroup(d, e, i, k, o)
        DispatchSecondSignatureGroup(d, e, i, k, o)
    End Sub

End Module
End Namespace
