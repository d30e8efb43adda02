' Draws strip rectangles and signature marks for one sheet side, but only when a cell in that
' side's grid row holds one of two expected values, and picks the layout from the string in
' LayoutCalculator.Mode. Each mode branch first draws strip rectangles at plus and minus half of
' SettingsExporter.StripHeightLimit. It then takes one of two exclusive paths set by the
' sb_SygnaturaNaKrawedzi toggle: one AddSignatureMarks call per position when the toggle is off,
' or a set of DrawSignatureMark calls when it is on. On the edge path, RadioSd and RadioSg each
' enable their own group of marks, and RadioSgd enables both. All inputs are read from shared form
' objects, and nothing is returned.
Imports Imposition
Imports SettingsExport

Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer


    ''' <summary>
    ''' Rysowanie składek marginesowych z podpisami
    ''' </summary>
    Public Sub DrawTwelveGroupSignatureMarks(Strona As Integer, NrSygnatury As Integer)

        ' The row index is Strona * 2 - 1, so Strona 1 reads row 1 and Strona 3 reads row 5; only
        ' odd rows are consulted. The cell is compared with two values built from the same lookup
        ' string plus the skrotMB or skrotMC resource suffix, and any other value draws nothing at
        ' all. Or does not short-circuit, so both comparisons are evaluated on every call.
        If Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(76618), Strona * 2 - 1).Value = StringTable.StringTable.LookupString(76638) & My.Resources.ResourceStrings.skrotMB Or Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(76618), Strona * 2 - 1).Value = StringTable.StringTable.LookupString(76638) & My.Resources.ResourceStrings.skrotMC Then

            ' The mode branches are separate If blocks rather than ElseIf, but each compares Mode
            ' with a distinct literal, so at most one of them runs per call; a mode not listed
            ' here draws nothing.
            If LayoutCalculator.Mode = "8" Then
                ' The two strip rectangles at position (3, 1) are offset symmetrically: with
                ' StripHeightLimit 10 they sit at -5 and +5. The / operator divides in floating
                ' point, so an odd limit such as 7 gives -3.5 and 3.5.
                DrawStripRectangle(3, 1, -SettingsExporter.StripHeightLimit / 2)
                ' Only the sign of the offset changes between the two calls, so the strips lie the
                ' same distance either side of zero offset.
                DrawStripRectangle(3, 1, SettingsExporter.StripHeightLimit / 2)
                ' This check and the If below test the same toggle with opposite sense, so exactly
                ' one of the two marking paths runs.
                If Not Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                    ' On the non-edge path, a single AddSignatureMarks call at position (3, 1),
                    ' passed True and rotated 180, stands in for all six edge marks of this mode.
                    AddSignatureMarks(Strona, NrSygnatury, 3, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If

                'rysowanie sygnatury na krawędzi
                If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                    'rysowanie na składce A
                    If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    ' Each position gets a pair of calls that differ only in the second index: 1
                    ' goes with False and 2 with True. This is the second call of the pair for
                    ' position 1, drawn at 270 under RadioSd or RadioSgd.
                    If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    'rysowanie na skladce B
                    If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    ' Position 2 uses the RadioSg group instead, so selecting RadioSd alone draws
                    ' positions 1 and 3 but skips this pair, while RadioSgd draws all three.
                    If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    'w1 składki A
                    If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    ' Position 3 is rotated 90 instead of 270 and again follows the RadioSd group.
                    If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If

            End If

            ' Mode "4" uses position 1 for the strips and for the non-edge mark, while its edge
            ' marks span positions 0, 1 and 2.
            If LayoutCalculator.Mode = "4" Then
                DrawStripRectangle(1, 1, -SettingsExporter.StripHeightLimit / 2)
                ' This is the same symmetric pair of strips as in the other branches, here at
                ' position (1, 1).
                DrawStripRectangle(1, 1, SettingsExporter.StripHeightLimit / 2)
                ' AddSignatureMarks gets False and rotation 0 here, unlike the True and 180 used
                ' in mode "8".
                If Not Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then AddSignatureMarks(Strona, NrSygnatury, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                    'rysowanie na składce A
                    If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    ' Position 0 is the only pair drawn at 270 in this mode, and it follows
                    ' RadioSd.
                    If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    'rysowanie na skladce B
                    If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    ' Position 1 is drawn at 90 under the RadioSg group.
                    If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    'w4 składki A
                    If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    ' Position 2 also uses 90 but goes back to the RadioSd group, so RadioSd alone
                    ' yields the pairs at positions 0 and 2.
                    If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
            End If

            ' Mode "8z4" draws strips and the non-edge mark exactly as mode "8" does, at position
            ' 3 with True and rotation 180; only the edge marks differ.
            If LayoutCalculator.Mode = "8z4" Then
                DrawStripRectangle(3, 1, -SettingsExporter.StripHeightLimit / 2)
                DrawStripRectangle(3, 1, SettingsExporter.StripHeightLimit / 2)
                If Not Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then AddSignatureMarks(Strona, NrSygnatury, 3, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                    'rysowanie na składce A
                    If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    ' The pairs at positions 0 and 2, both at 270, are gated by RadioSg here,
                    ' whereas mode "8" gated its position 1 pair at 270 by RadioSd.
                    If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    'rysowanie na skladce B
                    If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    'w8 składki A
                    If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    ' Position 3 at 90 is the only pair gated by RadioSd in this mode, so RadioSd
                    ' alone draws just these two marks.
                    If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
            End If

            ' Mode "8Od2z4" draws the same strips as mode "8" but passes False to
            ' AddSignatureMarks while still rotating it 180.
            If LayoutCalculator.Mode = "8Od2z4" Then
                DrawStripRectangle(3, 1, -SettingsExporter.StripHeightLimit / 2)
                DrawStripRectangle(3, 1, SettingsExporter.StripHeightLimit / 2)
                If Not Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then AddSignatureMarks(Strona, NrSygnatury, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                    'rysowanie na składce A
                    If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    ' Positions 1 and 3 are both drawn at 270 and both follow RadioSg.
                    If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    'rysowanie na skladce B
                    If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    'w8 składki A 
                    If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    ' Position 2 at 90 follows RadioSd and is the only RadioSd pair in this mode.
                    If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
            End If

            ' Mode "4Od2z4" repeats mode "4" for the strips and for the non-edge call: position 1,
            ' False, rotation 0.
            If LayoutCalculator.Mode = "4Od2z4" Then
                DrawStripRectangle(1, 1, -SettingsExporter.StripHeightLimit / 2)
                DrawStripRectangle(1, 1, SettingsExporter.StripHeightLimit / 2)
                If Not Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then AddSignatureMarks(Strona, NrSygnatury, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                    'rysowanie na składce A
                    If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    ' Position 0 at 270 follows RadioSd, as in mode "4".
                    If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    'rysowanie na skladce B
                    If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    'w4 składki A
                    If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    ' The last 90-degree pair goes to position 3 and is gated by RadioSg, so
                    ' RadioSd alone draws only the position 0 pair in this mode.
                    If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(Strona, NrSygnatury, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
            End If

            ' Mode "4Gr2pion" works on three positions per side, so it draws strips at positions
            ' 1, 2 and 3: first three at minus half the limit, then three at plus half.
            If LayoutCalculator.Mode = "4Gr2pion" Then
                DrawStripRectangle(1, 1, -SettingsExporter.StripHeightLimit / 2)
                DrawStripRectangle(2, 1, -SettingsExporter.StripHeightLimit / 2)
                DrawStripRectangle(3, 1, -SettingsExporter.StripHeightLimit / 2)

                DrawStripRectangle(1, 1, SettingsExporter.StripHeightLimit / 2)
                DrawStripRectangle(2, 1, SettingsExporter.StripHeightLimit / 2)
                DrawStripRectangle(3, 1, SettingsExporter.StripHeightLimit / 2)
                If Not Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                    ' Page numbers are spread to three per Strona in descending order: (Strona -
                    ' 1) * 3 + 3 goes to position 1, +2 to position 2 and +1 to position 3. For
                    ' Strona 2 that gives pages 6, 5 and 4. The signature number is tripled, so
                    ' NrSygnatury 2 becomes 6.
                    AddSignatureMarks((Strona - 1) * 3 + 3, NrSygnatury * 3, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    AddSignatureMarks((Strona - 1) * 3 + 2, NrSygnatury * 3, 2, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                    AddSignatureMarks((Strona - 1) * 3 + 1, NrSygnatury * 3, 3, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If
                ' The edge path uses the same descending page mapping. RadioSd marks go at 90 to
                ' positions 1 to 3, and RadioSg marks go at 270 to positions 0 to 2, so page
                ' (Strona - 1) * 3 + 3 lands on both position 1 and position 0. Each group draws
                ' second index 1 with False for all three pages first, then second index 2 with
                ' True.
                If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                    'pierwsza strona (pionowa - skrzydlo A - składka 1)
                    If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((Strona - 1) * 3 + 3, NrSygnatury * 3, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    'druga strona (pionowa - skrzydlo B - składka 1)
                    If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((Strona - 1) * 3 + 2, NrSygnatury * 3, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    'trzecia strona (pionowa - skrzydlo C - składka 1)
                    If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((Strona - 1) * 3 + 1, NrSygnatury * 3, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    'pierwsza strona (pozioma - składka 2 - warstwa przodująca)
                    If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((Strona - 1) * 3 + 3, NrSygnatury * 3, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    'druga strona (pierwsza) (pozioma - składka 2 - warstwa przodująca)
                    If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((Strona - 1) * 3 + 2, NrSygnatury * 3, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    'trzecia strona (pierwsza) (pozioma - składka 2 - warstwa przodująca)
                    If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((Strona - 1) * 3 + 1, NrSygnatury * 3, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    'Rysowanie w składki 3 strony first (pionowa - skrzydło A - składka 2)
                    If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((Strona - 1) * 3 + 3, NrSygnatury * 3, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    'Rysowanie w składki 3 strony second (pionowa - skrzydło B - składka 2)
                    If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((Strona - 1) * 3 + 2, NrSygnatury * 3, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    'Rysowanie w składki 3 strony third (pionowa - skrzydło C - składka 2)
                    If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((Strona - 1) * 3 + 1, NrSygnatury * 3, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    'Rysowanie w składki 4 strony first (pozioma - składka 1)
                    If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((Strona - 1) * 3 + 3, NrSygnatury * 3, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    'Rysowanie w składki 4 strony second (pozioma - składka 1)
                    If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((Strona - 1) * 3 + 2, NrSygnatury * 3, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    'Rysowanie w składki 4 strony third (pozioma - składka 1)
                    If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((Strona - 1) * 3 + 1, NrSygnatury * 3, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
            End If

            ' Mode "8z12" draws the same six strip rectangles as "4Gr2pion", at positions 1 to 3
            ' for both offsets.
            If LayoutCalculator.Mode = "8z12" Then
                DrawStripRectangle(1, 1, -SettingsExporter.StripHeightLimit / 2)
                DrawStripRectangle(2, 1, -SettingsExporter.StripHeightLimit / 2)
                DrawStripRectangle(3, 1, -SettingsExporter.StripHeightLimit / 2)
                DrawStripRectangle(1, 1, SettingsExporter.StripHeightLimit / 2)
                DrawStripRectangle(2, 1, SettingsExporter.StripHeightLimit / 2)
                DrawStripRectangle(3, 1, SettingsExporter.StripHeightLimit / 2)
                If Not Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                    ' Unlike "4Gr2pion", page numbers rise with position: for Strona 2, pages 4, 5
                    ' and 6 go to positions 1, 2 and 3, each passed with False and rotation 0.
                    ' NrSygnatury is still tripled.
                    AddSignatureMarks((Strona - 1) * 3 + 1, NrSygnatury * 3, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    AddSignatureMarks((Strona - 1) * 3 + 2, NrSygnatury * 3, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                    AddSignatureMarks((Strona - 1) * 3 + 3, NrSygnatury * 3, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)

                End If

                ' The radio groups are swapped compared with "4Gr2pion": RadioSg gates the
                ' 90-degree marks at positions 1 to 3, and RadioSd gates the 270-degree marks at
                ' positions 0 to 2. Pages again rise with position, so page (Strona - 1) * 3 + 1
                ' lands on both position 1 and position 0.
                If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then

                    'pierwsza strona (pionowa - skrzydlo A - składka 1)
                    If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((Strona - 1) * 3 + 1, NrSygnatury * 3, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    'druga strona (pionowa - skrzydlo B - składka 1)
                    If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((Strona - 1) * 3 + 2, NrSygnatury * 3, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    'trzecia strona (pionowa - skrzydlo C - składka 1)
                    If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((Strona - 1) * 3 + 3, NrSygnatury * 3, 3, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    'pierwsza strona (pozioma - składka 2 - warsta przodująca)
                    If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((Strona - 1) * 3 + 1, NrSygnatury * 3, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    'druga strona (pierwsza) (pozioma - składka 2 - warsta przodująca)
                    If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((Strona - 1) * 3 + 2, NrSygnatury * 3, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    'trzecia strona (pierwsza) (pozioma - składka 2 - warsta przodująca)
                    If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((Strona - 1) * 3 + 3, NrSygnatury * 3, 3, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                    'Rysowanie w składki 3 strony first (pionowa - skrzydło A - składka 3)
                    If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((Strona - 1) * 3 + 1, NrSygnatury * 3, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    'Rysowanie w składki 3 strony second (pionowa - skrzydło B - składka 3)
                    If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((Strona - 1) * 3 + 2, NrSygnatury * 3, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    'Rysowanie w składki 3 strony third (pionowa - skrzydło C - skłądka 3)
                    If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((Strona - 1) * 3 + 3, NrSygnatury * 3, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    'Rysowanie w skłądki 4 strony first (pozioma - składka 3)
                    If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((Strona - 1) * 3 + 1, NrSygnatury * 3, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    'Rysowanie w skłądki 4 strony second (pozioma - składka 3)
                    If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((Strona - 1) * 3 + 2, NrSygnatury * 3, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                    'Rysowanie w skłądki 4 strony third (pozioma - składka 3)
                    If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((Strona - 1) * 3 + 3, NrSygnatury * 3, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
            End If

        End If


    End Sub
End Module
End Namespace
