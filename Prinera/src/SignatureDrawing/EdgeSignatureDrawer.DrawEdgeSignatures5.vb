' Draws the edge signature marks for one sheet layout, picking a fixed pattern of calls from the
' module's own drawing routines. The pattern depends on two string comparisons: BlankCellText
' against two looked-up strings, and LayoutCalculator.Mode against three. It also depends on the
' sb_SygnaturaNaKrawedzi toggle and on the radio buttons RadioSd, RadioSg and RadioSgd. Each of
' the six matching combinations first draws four glue strips or strip rectangles. It then draws
' either a fixed set of marks when the toggle is off, or radio-filtered marks when it is on.
' Nothing is returned, and all inputs apart from d and e are read from shared state, so settings
' must be in place before the call.
Imports StringTable.StringTable
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports DynamicPDF.CoreSuite
Imports O2S.Components.PDFView4NET.Graphics
Imports O2S.Components.PDFView4NET
Imports DynamicPDF.CoreSuite.PageAnnotations
Imports O2S.Components.PDFRender4NET.Actions
Imports System.Drawing.Printing
Imports System.IO.Compression

Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

    ''' <summary>
    ''' d and e are never read or changed here; every DrawSignatureMark and AddSignatureMarks call
    ''' receives them unchanged as its first two arguments. All the If blocks below are independent,
    ''' not ElseIf chains, so each comparison is evaluated in turn. If BlankCellText or Mode matches
    ''' none of the looked-up strings, the sub draws nothing.
    ''' </summary>
    Public Sub DrawEdgeSignatures5(ByVal d As Integer, ByVal e As Integer)

        ' The first of two top-level blocks. Inside it, every mode draws glue strips with
        ' DrawGlueStrip. The toggle-off path uses DrawSignatureMark, and the toggle-on path uses
        ' AddSignatureMarks.
        If App.Geometry.ImpositionState.BlankCellText = LookupString(6392) Then

            ' Each mode branch in this block draws the same four glue strips. What differs between
            ' them is the argument pattern of the mark calls that follow.
            If Imposition.LayoutCalculator.Mode = LookupString(77282) Then
                ' These four glue strips are drawn before any mark call in this mode, using the
                ' pairs (3,1), (1,1), (3,2) and (1,2), each with a last argument of 0.
                Call DrawGlueStrip(3, 1, 0)
                Call DrawGlueStrip(1, 1, 0)
                Call DrawGlueStrip(3, 2, 0)
                Call DrawGlueStrip(1, 2, 0)


                ' The empty Then branch means the four calls below run only when the toggle is
                ' off. The toggle-on case is handled by the separate If that follows.
                If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                Else

                    Call DrawSignatureMark(d, e, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    Call DrawSignatureMark(d, e, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)

                    Call DrawSignatureMark(d, e, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    Call DrawSignatureMark(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)

                End If


                ' With the toggle on, up to twelve AddSignatureMarks calls can run, over first
                ' arguments 1 to 4 and second arguments 0, 1 and 2. Each call is guarded by its
                ' own repeated radio test, so the calls stay independent if a guard is changed for
                ' one of them.
                If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        ' In this group, the fifth argument is True for odd first arguments and
                        ' False for even ones. The angle alternates 0, 180, 0, 180 across first
                        ' arguments 1 to 4.
                        Call AddSignatureMarks(d, e, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If


                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 3, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 4, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If


                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If

                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 2, 0, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If


                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 3, 0, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If

                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 4, 0, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If

                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        ' From here the second argument is 2 and the angle switches to 180 for all
                        ' four positions. All offsets stay 0.
                        Call AddSignatureMarks(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If

                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 2, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If


                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If

                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 4, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If
                End If
            End If


            ' This mode draws the same glue strips as mode 77282. The mark calls differ: the
            ' toggle-off angles and flags are swapped, and the two radio groups swap which rows
            ' they cover.
            If Imposition.LayoutCalculator.Mode = LookupString(77304) Then
                Call DrawGlueStrip(3, 1, 0)
                Call DrawGlueStrip(1, 1, 0)
                Call DrawGlueStrip(3, 2, 0)
                Call DrawGlueStrip(1, 2, 0)


                ' As in the other modes, the empty Then leaves the fixed marks below to the
                ' toggle-off case only.
                If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                Else

                    Call DrawSignatureMark(d, e, 3, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    Call DrawSignatureMark(d, e, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)

                    Call DrawSignatureMark(d, e, 3, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    Call DrawSignatureMark(d, e, 1, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)

                End If


                ' With the toggle on, the radio roles are swapped compared with mode 77282.
                ' RadioSg/RadioSgd now drive second argument 1, and RadioSd/RadioSgd drive second
                ' arguments 0 and 2.
                If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                    ' The row-1 angles here run 180, 0, 180, 0 for first arguments 1 to 4. This is
                    ' the reverse of the 0, 180, 0, 180 sequence in mode 77282.
                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If

                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If


                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 3, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If

                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 4, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If


                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 2, 0, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If


                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 3, 0, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 4, 0, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 2, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If


                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 4, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If
                End If
            End If

            ' In this mode both radio groups can place marks on second argument 1. They are kept
            ' apart by opposite vertical-style offsets taken from StripHeightLimit, rather than by
            ' being assigned to different rows.
            If Imposition.LayoutCalculator.Mode = LookupString(77326) Then
                Call DrawGlueStrip(3, 1, 0)
                Call DrawGlueStrip(1, 1, 0)
                Call DrawGlueStrip(3, 2, 0)
                Call DrawGlueStrip(1, 2, 0)


                ' With the toggle off, all four fixed marks use True and angle 270, unlike the
                ' mixed flags and angles of the other two modes.
                If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                Else
                    Call DrawSignatureMark(d, e, 3, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    Call DrawSignatureMark(d, e, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)

                    Call DrawSignatureMark(d, e, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    Call DrawSignatureMark(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If

                ' With the toggle on, the RadioSg group covers second arguments 1 and 0, and the
                ' RadioSd group covers 1 and 2. When RadioSgd is checked, both groups draw on
                ' second argument 1.
                If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExport.SettingsExporter.StripHeightLimit / 2, 0)
                    End If

                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExport.SettingsExporter.StripHeightLimit / 2, 0)
                    End If


                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 3, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExport.SettingsExporter.StripHeightLimit / 2, 0)
                    End If

                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 4, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExport.SettingsExporter.StripHeightLimit / 2, 0)
                    End If


                    ' The second-argument-0 marks use no offset and angle 0. Only row 1 is shifted
                    ' in this mode.
                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If

                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 2, 0, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If


                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 3, 0, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If

                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 4, 0, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExport.SettingsExporter.StripHeightLimit / -2, 180)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExport.SettingsExporter.StripHeightLimit / -2, 180)
                    End If


                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 3, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExport.SettingsExporter.StripHeightLimit / -2, 180)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 4, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExport.SettingsExporter.StripHeightLimit / -2, 180)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        ' The second-argument-2 marks use no offset and angle 180, the same as in
                        ' the other two modes of this block.
                        Call AddSignatureMarks(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 2, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If


                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call AddSignatureMarks(d, e, 4, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    End If
                End If

            End If



        End If

        ' The second top-level block, tested independently of the first. In every mode it draws
        ' strip rectangles with DrawStripRectangle. The roles of the two mark routines are the
        ' reverse of the first block: AddSignatureMarks is used when the toggle is off, and
        ' DrawSignatureMark when it is on.
        If App.Geometry.ImpositionState.BlankCellText = LookupString(6296) Then
            ' The mode strings compared here are the same three as in the first block, so the Mode
            ' value selects the matching pattern within this block too.
            If Imposition.LayoutCalculator.Mode = LookupString(77282) Then

                ' Four strip rectangles are drawn with first arguments 1 to 4, second argument 1
                ' and last argument 0. This is identical in all three modes of this block.
                Call DrawStripRectangle(1, 1, 0)
                Call DrawStripRectangle(2, 1, 0)
                Call DrawStripRectangle(3, 1, 0)
                Call DrawStripRectangle(4, 1, 0)


                ' The empty Then means the four AddSignatureMarks calls below run only when the
                ' toggle is off.
                If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                Else

                    ' The pattern runs False/0, True/180, False/0, True/180 across first arguments
                    ' 1 to 4. Mode 77304 uses the mirrored sequence, and mode 77326 uses True/180
                    ' for all four.
                    Call AddSignatureMarks(d, e, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)

                    Call AddSignatureMarks(d, e, 2, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    Call AddSignatureMarks(d, e, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    Call AddSignatureMarks(d, e, 4, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If

                ' In the DrawSignatureMark calls of this block, the fifth argument is False
                ' whenever the second argument is 1 and True whenever it is 2.
                If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        ' The RadioSg/RadioSgd group draws first arguments 1 and 3. Row-1 marks
                        ' use angle 90 and row-2 marks use angle 270.
                        Call DrawSignatureMark(d, e, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    End If

                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    End If


                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    End If

                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    End If

                    ' A positive XPosition splits first argument 2 into two pairs of marks, one
                    ' pair on each side. When XPosition is zero or negative, a single unshifted
                    ' pair is drawn instead, with different angles.
                    If SettingsExport.SettingsExporter.XPosition > 0 Then


                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            Call DrawSignatureMark(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / -2, 0, 90)
                            Call DrawSignatureMark(d, e, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / -2, 0, 90)

                        End If

                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            Call DrawSignatureMark(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                            Call DrawSignatureMark(d, e, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)

                        End If
                    Else

                        ' Without a positive XPosition, only one pair is drawn at offset 0. Row 1
                        ' uses 270 and row 2 uses 90, which swaps the angles within the pair
                        ' compared with the other rows of this group.
                        If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            Call DrawSignatureMark(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                            Call DrawSignatureMark(d, e, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)

                        End If

                    End If

                    ' The first-argument-4 marks use angle 90 on both rows. Note that the call
                    ' order here is row 2 before row 1, unlike most calls in this file.
                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 4, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 4, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    End If

                End If
            End If


            ' This mode draws the same strip rectangles as mode 77282. The toggle-off flags and
            ' angles are mirrored, the radio groups swap roles, and the angles on first arguments
            ' 1 and 3 are swapped.
            If Imposition.LayoutCalculator.Mode = LookupString(77304) Then

                Call DrawStripRectangle(1, 1, 0)
                Call DrawStripRectangle(2, 1, 0)
                Call DrawStripRectangle(3, 1, 0)
                Call DrawStripRectangle(4, 1, 0)


                ' As elsewhere, the fixed marks below apply only when the toggle is off.
                If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                Else
                    Call AddSignatureMarks(d, e, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)

                    Call AddSignatureMarks(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    Call AddSignatureMarks(d, e, 3, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    Call AddSignatureMarks(d, e, 4, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If

                ' Here RadioSd/RadioSgd drives first arguments 1 and 3, and RadioSg/RadioSgd
                ' drives 0, 2 and 4. This is the reverse of the assignment in mode 77282.
                If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    End If


                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    End If

                    ' The first-argument-0 pair keeps angle 270 on both rows, the same as in mode
                    ' 77282, even though it is now guarded by RadioSg instead of RadioSd.
                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    End If

                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    End If

                    If SettingsExport.SettingsExporter.XPosition > 0 Then


                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            Call DrawSignatureMark(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / -2, 0, 90)
                            Call DrawSignatureMark(d, e, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / -2, 0, 90)

                        End If

                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            Call DrawSignatureMark(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                            Call DrawSignatureMark(d, e, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)

                        End If
                    Else
                        If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                            Call DrawSignatureMark(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                            Call DrawSignatureMark(d, e, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)

                        End If
                    End If

                    ' The first-argument-4 marks again use angle 90 on both rows, now under the
                    ' RadioSg guard.
                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 4, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    End If

                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 4, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    End If

                End If
            End If


            ' In this mode, every DrawSignatureMark call uses angle 270. First argument 2 is
            ' always offset by half of XPosition, with no positivity test and no fallback branch,
            ' so an XPosition of 0 makes both offsets 0.
            If Imposition.LayoutCalculator.Mode = LookupString(77326) Then

                Call DrawStripRectangle(1, 1, 0)
                Call DrawStripRectangle(2, 1, 0)
                Call DrawStripRectangle(3, 1, 0)
                Call DrawStripRectangle(4, 1, 0)


                ' The toggle-off marks are True with angle 180 for all four first arguments.
                If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                Else
                    ' These four calls differ only in their first argument, from 1 to 4.
                    Call AddSignatureMarks(d, e, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    Call AddSignatureMarks(d, e, 2, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    Call AddSignatureMarks(d, e, 3, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    Call AddSignatureMarks(d, e, 4, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If

                ' With the toggle on, the RadioSd group draws first arguments 1 to 4 on rows 1 and
                ' 2. The RadioSg group draws first arguments 0 to 3.
                If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                    ' When RadioSgd is checked, both groups run. As a result, the calls for first
                    ' arguments 1 and 3 are issued once by each group with identical arguments.
                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / -2, 0, 270)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / -2, 0, 270)
                    End If

                    ' First argument 3 is drawn unshifted on both rows, at angle 270 like every
                    ' other call in this mode.
                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    End If

                    ' First argument 4 appears only in the RadioSd group in this mode. The RadioSg
                    ' group has no counterpart for it.
                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 4, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    End If

                    If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 4, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    End If

                    ' First argument 0 appears only in the RadioSg group in this mode, on row 2
                    ' and then row 1.
                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    End If

                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    End If

                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    End If

                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    End If

                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If

                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
                    End If

                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    End If

                    If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                        Call DrawSignatureMark(d, e, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    End If

                End If
            End If
        End If

    End Sub

End Module
End Namespace
