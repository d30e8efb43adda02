' Draws signature marks for one page and print pass, choosing what to draw from shared state
' rather than from its parameters. ImpositionState.BlankCellText picks the drawing routine: "1"
' sends each placement to DrawSignatureMarkRectangle, "2" sends it to DrawSignatureStripe, and any
' other value draws nothing. LayoutCalculator.Mode then picks one of three placement sets, and
' nothing is drawn unless sb_SygnaturaNaKrawedzi.Value on the Znaczniki_Sygnatura form is True.
' Within a set, RadioSd and RadioSg each enable their own group of calls, and RadioSgd enables
' both groups. PageCounter, PrintCounter and the form's SignatureSource are passed unchanged to
' every call.
Imports App.Geometry
Imports Imposition
Imports SettingsExport

Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

    ''' <summary>
    ''' Each call has its own If that reads the radio options again, so the calls are independent: a
    ''' call runs whenever its option is checked, whatever the other calls did. The two
    ''' BlankCellText tests compare against different literals, so at most one of the two outer
    ''' blocks runs per call.
    ''' </summary>
    Public Sub DrawEdgeSignatures3(ByVal PageCounter As Integer, ByVal PrintCounter As Integer)
        ' In the rectangle branch, second index 1 always goes with False and 2 with True, so each
        ' first index is drawn as a pair, once with each flag value.
        If ImpositionState.BlankCellText = "1" Then
            ' In the plain top layout, the pairs at first index 2 and 0 are drawn with no offset,
            ' and only when RadioSd or RadioSgd is checked.
            If LayoutCalculator.Mode = "WARSTWASYGNATURA_TOP" Then
                ' When this is False, the mode draws nothing, even if a radio option is checked.
                If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                    'prawy gorny
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle(PageCounter, PrintCounter, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle(PageCounter, PrintCounter, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    'lewy gorny
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle(PageCounter, PrintCounter, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle(PageCounter, PrintCounter, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                End If
            End If
            ' These are the same four placements as in the plain top layout, but they depend on
            ' RadioSg instead of RadioSd. With only RadioSd checked, this mode draws nothing in
            ' the rectangle branch.
            If LayoutCalculator.Mode = "WARSTWASYGNATURA_CENTER_TOP" Then
                If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                    'prawy gorny
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle(PageCounter, PrintCounter, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle(PageCounter, PrintCounter, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    'lewy gorny
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle(PageCounter, PrintCounter, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle(PageCounter, PrintCounter, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                End If
            End If
            ' In the crossed layout, each option group draws an outer pair plus a shifted copy of
            ' the first-index-1 pair. The RadioSd group uses first index 0 and a shift of plus
            ' half SettingsExporter.XPosition. The RadioSg group uses first index 2 and a shift of
            ' minus half. With RadioSgd both shifted copies are drawn symmetrically: an XPosition
            ' of 20 gives offsets of +10 and -10.
            If LayoutCalculator.Mode = "WARSTWASYGNATURA_TOP_CROSSED" Then
                If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                    'prawy gorny
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle(PageCounter, PrintCounter, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle(PageCounter, PrintCounter, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)

                    ' The half offset goes in the second-to-last argument. The / operator always
                    ' divides in floating point, so an XPosition of 15 gives 7.5, not a truncated
                    ' 7.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle(PageCounter, PrintCounter, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2.0F, 0)
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle(PageCounter, PrintCounter, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2.0F, 0)

                    'srodkowy
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle(PageCounter, PrintCounter, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle(PageCounter, PrintCounter, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)

                    ' This mirrors the RadioSd shifted pair. The unary minus is applied before the
                    ' division, so the shift has the same size and the opposite sign.
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle(PageCounter, PrintCounter, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2.0F, 0)
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle(PageCounter, PrintCounter, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2.0F, 0)

                End If
            End If
        End If
        ' In the stripe branch, the flag follows the first index instead: 1 always goes with True
        ' and 2 with False. Each position is covered by a 1/True and a 2/False call that share the
        ' same second index.
        If ImpositionState.BlankCellText = "2" Then
            ' In the plain top layout with stripes, RadioSd enables only the pair at second index
            ' 1. RadioSg enables the pairs at second index 2 and 0, so RadioSgd draws all six
            ' stripes with no offset.
            If LayoutCalculator.Mode = "WARSTWASYGNATURA_TOP" Then
                If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                    'prawy gorny
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureStripe(PageCounter, PrintCounter, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureStripe(PageCounter, PrintCounter, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    'drugi prawy gorny
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureStripe(PageCounter, PrintCounter, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureStripe(PageCounter, PrintCounter, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    'lewy gorny
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureStripe(PageCounter, PrintCounter, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    'drugi lewy gorny
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureStripe(PageCounter, PrintCounter, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                End If
            End If
            ' The centre-top layout swaps the groups of the plain top layout: RadioSg enables the
            ' pair at second index 1, and RadioSd enables the pairs at second index 2 and 0.
            If LayoutCalculator.Mode = "WARSTWASYGNATURA_CENTER_TOP" Then
                If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                    'prawy gorny
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureStripe(PageCounter, PrintCounter, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureStripe(PageCounter, PrintCounter, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    'drugi prawy gorny
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureStripe(PageCounter, PrintCounter, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureStripe(PageCounter, PrintCounter, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    'lewy gorny
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureStripe(PageCounter, PrintCounter, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    'drugi lewy gorny
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureStripe(PageCounter, PrintCounter, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                End If
            End If
            ' In the crossed layout with stripes, both groups draw the pair at second index 1. It
            ' is shifted in the last argument by half of SettingsExporter.StripHeightLimit: plus
            ' for RadioSg, minus for RadioSd. With a StripHeightLimit of 8 and RadioSgd checked,
            ' that pair is drawn at +4 and at -4. The unshifted pairs at second index 0 (RadioSg)
            ' and 2 (RadioSd) are drawn as well.
            If LayoutCalculator.Mode = "WARSTWASYGNATURA_TOP_CROSSED" Then
                If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureStripe(PageCounter, PrintCounter, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2.0F)
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureStripe(PageCounter, PrintCounter, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2.0F)
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureStripe(PageCounter, PrintCounter, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureStripe(PageCounter, PrintCounter, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    ' The RadioSd group starts here: first the unshifted pair at second index 2,
                    ' then the copy of the second-index-1 pair with the negative shift.
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureStripe(PageCounter, PrintCounter, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureStripe(PageCounter, PrintCounter, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0)
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureStripe(PageCounter, PrintCounter, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExporter.StripHeightLimit / 2.0F)
                    If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureStripe(PageCounter, PrintCounter, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExporter.StripHeightLimit / 2.0F)
                End If
            End If
        End If
    End Sub
End Module
End Namespace
