' Draws signature and glue marks on a layout cell, choosing one set of marks from the blank-cell
' text and layout mode held in shared state. DrawEdgeMarks compares ImpositionState.BlankCellText
' and LayoutCalculator.Mode against texts from the string table, and each matching block reads the
' Znaczniki_Sygnatura form. The form's sb_SygnaturaNaKrawedzi toggle switches between
' DrawSignatureMark and AddSignatureMarks, and its RadioSd, RadioSg and RadioSgd buttons pick
' which marks appear. Each block draws glue strips or strip rectangles first, then places its
' marks. DrawAllMarks is a separate entry point that runs two dispatch groups in a fixed order.
Imports App.Geometry
Imports Imposition
Imports SettingsExport

Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

    ''' <summary>
    ''' The first four blocks pass d and e straight through as the cell position. The last two
    ''' blocks derive their positions from d, i and k and do not use e. If the conditions of more
    ''' than one block hold, each of those blocks runs in source order.
    ''' </summary>
    Public Sub DrawEdgeMarks(ByVal d As Integer, ByVal e As Integer, ByVal i As Integer, ByVal k As Integer)


        ' With the toggle off, only edge A gets a mark, drawn by DrawSignatureMark with True at
        ' 270 degrees. With the toggle on, RadioSd adds the 180-degree pair and RadioSg adds the
        ' 0-degree pair. Each pair calls AddSignatureMarks for side 1 with True and side 2 with
        ' False, so RadioSgd gives both pairs.
        If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) And LayoutCalculator.Mode = StringTable.StringTable.LookupString(76194) Then

            ' Two glue strips sit symmetrically at minus and plus half of
            ' SettingsExporter.XPosition; for example, an XPosition of 10 puts them at -5 and 5.
            ' The / operator does not round the halves to an integer.
            DrawGlueStrip(1, 1, -SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 1, SettingsExporter.XPosition / 2)

            ''Krawędż A:
            If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then DrawSignatureMark(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            'Krawędż C:
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            'Krawędz C #2 strona
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)

            'Krawędż B:
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            'Krawędż B #2 strona
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
        End If
        ' Same shape as the block above, for the other mode text. Edge A uses False and 90 degrees
        ' instead of True and 270. The radio buttons swap roles, so RadioSg now controls the
        ' 180-degree pair and RadioSd the 0-degree pair.
        If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) And LayoutCalculator.Mode = StringTable.StringTable.LookupString(76204) Then

            DrawGlueStrip(1, 1, -SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 1, SettingsExporter.XPosition / 2)

            ''Krawędż A:
            If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            'Krawędż B:
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            'Krawędż B #2 strona
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)

            'Krawędż C:
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            'Krawędż C #2 strona
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)

        End If

        ' Same body as the first block; only the blank-cell text it matches differs. A change
        ' meant for both texts has to be made in both blocks.
        If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) And LayoutCalculator.Mode = StringTable.StringTable.LookupString(76194) Then

            DrawGlueStrip(1, 1, -SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 1, SettingsExporter.XPosition / 2)

            ''Krawędż A:
            If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then DrawSignatureMark(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)

            'Krawędż C:
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            'Krawędz C #2 strona
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)

            'Krawędż B:
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            'Krawędż B #2 strona
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
        End If

        ' Same body as the second block, for the same blank-cell text as the block above.
        If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) And LayoutCalculator.Mode = StringTable.StringTable.LookupString(76204) Then

            DrawGlueStrip(1, 1, -SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 1, SettingsExporter.XPosition / 2)

            ''Krawędż A:
            If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            'Krawędż B:
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            'Krawędż B #2 strona
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then AddSignatureMarks(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)

            'Krawędż C:
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            'Krawędż C #2 strona
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value And (My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked) Then AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)

        End If

        ' In strip layout, marks go on two neighbouring positions derived from d rather than on d
        ' itself, and the row comes from i and k.
        If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) And LayoutCalculator.Mode = StringTable.StringTable.LookupString(76114) Then
            ' l is read from a counter array on Form_PasekWykonaj, indexed by that form's
            ' current-set field, and shifts both positions back by the same amount. For d = 3 and
            ' l = 0 the positions are 5 and 6; with l = 1 they become 4 and 5. The row i * 2 + k
            ' gives 5 for i = 2 and k = 1.
            Dim l As Integer = My.Forms.Form_PasekWykonaj.Licznik_niepelnych_F_po_rozcięciu_D2P(My.Forms.Form_PasekWykonaj.licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet)
            ' Both strip rectangles are drawn before any mark, whichever way the toggle is set.
            DrawStripRectangle(2, 1, 0)
            DrawStripRectangle(1, 1, 0)

            ' With the toggle off, each of the two positions gets one AddSignatureMarks call at
            ' 180 degrees. The first position uses 2 and True; the second uses 1 and False.
            If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                'Krawędż C:
                If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then AddSignatureMarks((d - 1) * 2 + 1 - l, i * 2 + k, 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)

                'Krawędz C #2 strona
                If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then AddSignatureMarks((d - 1) * 2 + 2 - l, i * 2 + k, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If

            ' With the toggle on, DrawSignatureMark is used instead. RadioSd gives the marks with
            ' 2 or 0 as third argument and no offset, RadioSg gives the two marks with 1 and a
            ' horizontal offset, and RadioSgd gives all four.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((d - 1) * 2 + 1 - l, i * 2 + k, 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                ' The first position gets +XPosition/2 at 270 degrees, and the call on the second
                ' position below gets -XPosition/2 at 90 degrees. The offsets are opposite and the
                ' turns differ by 180 degrees.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((d - 1) * 2 + 1 - l, i * 2 + k, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2, 0, 270)

                'Krawędz C #2 strona
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((d - 1) * 2 + 2 - l, i * 2 + k, 0, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((d - 1) * 2 + 2 - l, i * 2 + k, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2, 0, 90)

            End If
        End If
        ' Counterpart of the strip block above, for the other mode text, with the two positions
        ' swapped. Position (d - 1) * 2 + 2 - l takes the AddSignatureMarks call with 2 and False,
        ' and position (d - 1) * 2 + 1 - l takes the call with 1 and True.
        If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) And LayoutCalculator.Mode = StringTable.StringTable.LookupString(76154) Then
            ' Same counter lookup as in the block above; l shifts both positions equally.
            Dim l As Integer = My.Forms.Form_PasekWykonaj.Licznik_niepelnych_F_po_rozcięciu_D2P(My.Forms.Form_PasekWykonaj.licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet)

            DrawStripRectangle(2, 1, 0)
            DrawStripRectangle(1, 1, 0)
            If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                'Krawędż C:
                If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then AddSignatureMarks((d - 1) * 2 + 2 - l, i * 2 + k, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)

                'Krawędz C #2 strona
                If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then AddSignatureMarks((d - 1) * 2 + 1 - l, i * 2 + k, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If

            ' Here RadioSg selects the unoffset marks with third argument 2 or 0, and RadioSd
            ' selects the ones offset by half of XPosition. This is the reverse of the previous
            ' block; RadioSgd still draws all four.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((d - 1) * 2 + 2 - l, i * 2 + k, 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((d - 1) * 2 + 1 - l, i * 2 + k, 0, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)

                'Krawędz C #2 strona
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((d - 1) * 2 + 2 - l, i * 2 + k, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2, 0, 270)
                ' Together with the call above, position (d - 1) * 2 + 2 - l gets +XPosition/2 at
                ' 270 degrees, and position (d - 1) * 2 + 1 - l gets -XPosition/2 at 90 degrees.
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark((d - 1) * 2 + 1 - l, i * 2 + k, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2, 0, 90)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Passes the same four arguments to both dispatch groups. The first group always runs before
    ''' the second.
    ''' </summary>
    Public Sub DrawAllMarks(ByVal d As Integer, ByVal e As Integer, ByVal i As Integer, ByVal k As Integer)
        DispatchFirstMarkGroup(d, e, i, k)
        DispatchSecondMarkGroup(d, e, i, k)
    End Sub

End Module
End Namespace
