' Chooses and draws signature and edge marks on the imposed sheet, driven mostly by shared state
' rather than arguments. Draw runs two dispatchers in turn. Each dispatcher checks
' ImpositionState.BlankCellText against its own looked-up string. It then compares
' LayoutCalculator.Mode against a list of looked-up names and calls the matching drawing routine,
' passing d, e and i on unchanged. DrawEdgeSignatures2 picks a variant from i, draws glue strips
' offset by half of SettingsExporter.XPosition, and places marks according to controls on the
' Znaczniki_Sygnatura form, whose state it reads at call time.
Imports System.Windows
Imports DevComponents.DotNetBar
Imports System.Drawing.Drawing2D

Imports O2S.Components.PDFView4NET

Imports O2S.Components.PDFRender4NET

Imports App.Geometry
Imports Imposition
Imports SettingsExport

Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

    ''' <summary>
    ''' Each of the two blocks tests i on its own against a looked-up name, so a value matching
    ''' neither draws nothing. Glue strips come in mirrored pairs at minus and plus half of
    ''' XPosition; with XPosition 20 they sit at -10 and 10.
    ''' </summary>
    Public Sub DrawEdgeSignatures2(ByVal d As Integer, ByVal e As Integer, ByVal i As String)
        If i = StringTable.StringTable.LookupString(77232) Then
            DrawGlueStrip(1, 2, -SettingsExporter.XPosition / 2.0F)
            DrawGlueStrip(1, 2, SettingsExporter.XPosition / 2.0F)
            ' When the edge switch is off, a single mark is drawn at 90 degrees with
            ' DrawSignatureMark. The test below is the complement of this one, so the switch
            ' selects between this single mark and the AddSignatureMarks group.
            If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then DrawSignatureMark(d, e, 1, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                ' RadioSgd widens both groups, because it satisfies the RadioSg tests here and the
                ' RadioSd tests below. With it checked all six AddSignatureMarks calls run, while
                ' RadioSg alone gives two calls and RadioSd alone gives four. Or evaluates both
                ' operands, which here only reads control state.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
        End If

        ' This variant differs from the one above in three ways. It draws glue strips for both 1,1
        ' and 1,2 on each side, four in all. With the edge switch off it draws two marks, at 270
        ' and 90 degrees. It also rotates the 2,1 mark to 0 rather than 180.
        If i = StringTable.StringTable.LookupString(77242) Then
            DrawGlueStrip(1, 1, -SettingsExporter.XPosition / 2.0F)
            DrawGlueStrip(1, 2, -SettingsExporter.XPosition / 2.0F)
            DrawGlueStrip(1, 1, SettingsExporter.XPosition / 2.0F)
            DrawGlueStrip(1, 2, SettingsExporter.XPosition / 2.0F)
            If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                DrawSignatureMark(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                DrawSignatureMark(d, e, 1, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The primary dispatcher runs before the secondary one, and each applies its own BlankCellText
    ''' gate, so for a given call either, both or neither may draw.
    ''' </summary>
    Public Sub Draw(ByVal d As Integer, ByVal e As Integer, ByVal i As String)
        DispatchPrimaryMark(d, e, i)
        DispatchSecondaryMark(d, e, i)
    End Sub

    ''' <summary>
    ''' Modes are tested with separate If statements, not ElseIf, so LayoutCalculator.Mode is read
    ''' again for every comparison. A mode matching none of the looked-up names falls through
    ''' without drawing anything.
    ''' </summary>
    Public Sub DispatchPrimaryMark(ByVal d As Integer, ByVal e As Integer, ByVal i As String)

        ' The whole mode list is skipped unless BlankCellText equals this looked-up value.
        If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76728) Then
                DrawSignature5(d, e, i)
            End If
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76780) Then
                PaintMarkers(d, e, i)
            End If
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76754) Then
                DrawSignature3(d, e, i)
            End If
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76998) Then
                DrawSignature(d, e, i)
            End If
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76806) Then
                DrawMarkers(d, e, i)
            End If
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76832) Then
                DrawSignaturesForFormat(d, e, i)
            End If
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76884) Then
                DrawEdgeSignature(d, e, i)
            End If
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76858) Then
                DrawEdgeSymbols(d, e, i)
            End If
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76910) Then
                DrawEdgeSignatures(d, e, i)
            End If
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76936) Then
                PaintMarkerPattern(d, e, i)
            End If
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(77024) Then
                DrawSignature4(d, e, i)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Handles a second list of six modes under a different BlankCellText gate. The same rules
    ''' apply: the tests are independent, the arguments are passed through unchanged, and nothing is
    ''' drawn for an unmatched mode.
    ''' </summary>
    Public Sub DispatchSecondaryMark(ByVal d As Integer, ByVal e As Integer, ByVal i As String)

        If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(77050) Then
                DrawEdgeSignature2(d, e, i)
            End If
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(77076) Then
                DrawProductSignatures(d, e, i)
            End If
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(77102) Then
                DrawSignature7(d, e, i)
            End If
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(77128) Then
                DrawSignature2(d, e, i)
            End If
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(77154) Then
                PaintEdgeMarks(d, e, i)
            End If
            If LayoutCalculator.Mode = StringTable.StringTable.LookupString(77188) Then
                DrawSignature6(d, e, i)
            End If
        End If

    End Sub

End Module
End Namespace
