' Chooses and runs the marker-drawing routines for an imposition sheet from two pieces of shared
' state: ImpositionState.BlankCellText picks a group, and LayoutCalculator.Mode picks one routine
' within it. DispatchMarkers is the entry point; it calls the primary dispatcher and then the
' secondary one, passing d and e through unchanged and i and k only to the primary path. Three of
' the primary routines are defined here. Each draws a glue strip and then either one signature
' mark or a set of edge signature marks, depending on controls on the Znaczniki_Sygnatura form.
' Nothing is returned; all output goes through the drawing calls.
Imports App.Geometry
Imports Imposition

Namespace SignatureDrawing
Partial Friend Module EdgeSignatureDrawer
    ''' <summary>
    ''' Runs both dispatchers in turn. Each first tests BlankCellText against a different literal,
    ''' so with that text unchanged between the two calls, at most one of them draws anything.
    ''' </summary>
    Public Sub DispatchMarkers(ByVal d As Integer, ByVal e As Integer, ByVal i As Integer, ByVal k As Integer)
        DispatchPrimaryMarkers(d, e, i, k)
        DispatchSecondaryMarkers(d, e)
    End Sub
    ''' <summary>
    ''' Routes to one drawing routine only when BlankCellText is "Znaczniki". Any other text, or a
    ''' Mode matching none of the literals below, draws nothing.
    ''' </summary>
    Public Sub DispatchPrimaryMarkers(ByVal d As Integer, ByVal e As Integer, ByVal i As Integer, ByVal k As Integer)
        If ImpositionState.BlankCellText = "Znaczniki" Then
            ' The Mode tests are separate Ifs rather than ElseIf, so every one is evaluated.
            ' Because the literals all differ, one Mode value selects at most one routine; for
            ' example, Mode "SIP_Logo_7_Barw" reaches only DrawRightEdgeMarkers.
            If LayoutCalculator.Mode = "SIP_Logo_Kolorystyka" Then
                DrawTopEdgeMarkers(d, e)
            End If
            If LayoutCalculator.Mode = "SIP_Logo_7_Barw" Then
                DrawRightEdgeMarkers(d, e)
            End If
            If LayoutCalculator.Mode = "SIP_Logo_Kolor_42" Then
                DrawLeftEdgeMarkers(d, e)
            End If
            If LayoutCalculator.Mode = "SIP_Logo_Skala_CMYK" Then
                DrawSignatureMarkers1x2(d, e)
            End If
            If LayoutCalculator.Mode = "SIP_Logo_Ramki_Wyciete" Then
                DrawSignatureMarkers3x2(d, e)
            End If
            If LayoutCalculator.Mode = "SIP_Logo_Ramki_Dziurkowane" Then
                DrawSignatureMarkers1x1(d, e)
            End If
            If LayoutCalculator.Mode = "SIP_Logo_Linie_CuttingLines" Then
                DrawSignatureMarkers3x2Alt(d, e)
            End If
            If LayoutCalculator.Mode = "SIP_Logo_Linie_CreaseLines" Then
                DrawSignatureOnSecondEdge(d, e)
            End If
            ' This is the only branch that uses i and k; it forwards d, i and k and does not pass
            ' e.
            If LayoutCalculator.Mode = "OwnGlyph" Then
                DrawEdgeMarkers(d, i, k)
            End If
            If LayoutCalculator.Mode = "Kody_kreskowe" Then
                DrawOriginEdgeMarks(d, e)
            End If
            If LayoutCalculator.Mode = "Glyph_158" Then
                DrawSignatureOnFirstEdge(d, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Follows the same pattern as the primary dispatcher, but for BlankCellText "Information",
    ''' with six Mode literals that each map to a routine taking d and e. The Mode literals here
    ''' differ from the primary ones, so a primary Mode value draws no secondary markers.
    ''' </summary>
    Public Sub DispatchSecondaryMarkers(ByVal d As Integer, ByVal e As Integer)
        If ImpositionState.BlankCellText = "Information" Then
            If LayoutCalculator.Mode = "Icons_DejaVuSans_15" Then
                DrawTopEdgeMarks(d, e)
            End If
            If LayoutCalculator.Mode = "Normal_13" Then
                DrawRightEdgeMarks(d, e)
            End If
            If LayoutCalculator.Mode = "Bold_13" Then
                DrawBottomEdgeMarks(d, e)
            End If
            If LayoutCalculator.Mode = "Italic_13" Then
                DrawLeftEdgeMarks(d, e)
            End If
            If LayoutCalculator.Mode = "Bold_Italic_13" Then
                DrawLeftSignatureMarks(d, e)
            End If
            If LayoutCalculator.Mode = "Normal_180" Then
                DrawRightSignatureMarks(d, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Draws the glue strip with arguments 3 and 1. It then adds signature marks whose number and
    ''' placement follow the edge switch sb_SygnaturaNaKrawedzi and the three radio buttons on
    ''' Znaczniki_Sygnatura.
    ''' </summary>
    Public Sub DrawTopEdgeMarkers(ByVal d As Integer, ByVal e As Integer)
        ' The glue strip is drawn before the switch is read, so it appears whether the switch is
        ' on or off, and even when no radio button is checked.
        DrawGlueStrip(3, 1, Nothing)
        ' With the edge switch off, a single mark is drawn with the same 3, 1 pair as the glue
        ' strip and 270 as the final argument; the radio buttons are not consulted.
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
            DrawSignatureMark(d, e, 3, 1, True, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 270)
        End If
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
            ' RadioSg or RadioSgd adds the two marks whose second argument is 1. RadioSd or
            ' RadioSgd adds the six whose second argument is 0 or 2. RadioSgd therefore gives all
            ' eight, and with none of the three checked only the glue strip is drawn.
            If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                ' In every AddSignatureMarks call in this module, the boolean pairs with the first
                ' argument: True for 1 and 3, False for 2 and 4.
                AddSignatureMarks(d, e, 3, 1, True, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 0)
            End If
            If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 4, 1, False, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 0)
            End If
            If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 0)
            End If
            If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 2, 0, False, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 0)
            End If
            If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 3, 0, True, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 0)
            End If
            If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 4, 0, False, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 0)
            End If
            ' Calls whose second argument is 2 pass 180 as the last argument, while those with
            ' second argument 0 pass 0.
            If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 180)
            End If
            If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 2, 2, False, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 180)
            End If
            If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 180)
            End If
            If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 4, 2, False, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 180)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Has the same structure as DrawTopEdgeMarkers, but the glue strip and the single mark use 1,
    ''' 2. The single mark also gets False and 90 instead of True and 270.
    ''' </summary>
    Public Sub DrawRightEdgeMarkers(ByVal d As Integer, ByVal e As Integer)
        DrawGlueStrip(1, 2, Nothing)
        ' Only the off state of the edge switch uses the 1, 2 pair; the on state uses the pairs
        ' listed below.
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
            DrawSignatureMark(d, e, 1, 2, False, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 90)
        End If
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
            ' Here the two marks with second argument 1 pass 180, not 0 as in the top and left
            ' variants. The six RadioSd/RadioSgd calls are identical to those in the top variant.
            If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 180)
            End If
            If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 180)
            End If
            If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 0)
            End If
            If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 2, 0, False, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 0)
            End If
            If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 3, 0, True, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 0)
            End If
            If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 4, 0, False, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 0)
            End If
            If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 180)
            End If
            If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 2, 2, False, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 180)
            End If
            If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 180)
            End If
            If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 4, 2, False, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 180)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Draws the same glue strip and the same single mark as DrawTopEdgeMarkers (3, 1, True, 270).
    ''' It differs from that routine only when the edge switch is on.
    ''' </summary>
    Public Sub DrawLeftEdgeMarkers(ByVal d As Integer, ByVal e As Integer)
        DrawGlueStrip(3, 1, Nothing)
        ' With the switch off this output matches the top variant exactly, so the two modes that
        ' reach these routines look the same in that state.
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
            DrawSignatureMark(d, e, 3, 1, True, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 270)
        End If
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
            ' RadioSg or RadioSgd adds four marks, with first argument 1 through 4, second
            ' argument 1 and last argument 0. The top variant adds only two, so RadioSgd here
            ' yields ten marks in total.
            If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 0)
            End If
            If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 0)
            End If
            If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 3, 1, True, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 0)
            End If
            If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 4, 1, False, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 0)
            End If
            ' The six marks for RadioSd or RadioSgd are the same calls as in the other two
            ' variants: second argument 0 with last argument 0, then second argument 2 with last
            ' argument 180.
            If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 0)
            End If
            If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 2, 0, False, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 0)
            End If
            If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 3, 0, True, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 0)
            End If
            If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 4, 0, False, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 0)
            End If
            If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 180)
            End If
            If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 2, 2, False, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 180)
            End If
            If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 180)
            End If
            If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then
                AddSignatureMarks(d, e, 4, 2, False, Znaczniki_Sygnatura.SignatureSource, Nothing, Nothing, 180)
            End If
        End If
    End Sub
End Module
End Namespace
