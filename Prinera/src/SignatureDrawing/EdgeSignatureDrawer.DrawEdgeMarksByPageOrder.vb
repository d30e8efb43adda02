' Draws the edge marks for one pair of consecutive pages, in three orderings. The orderings differ
' only in which page goes to which slot and in the rotation, flag and offset passed. Each sub
' reads the same correction k from Form_PasekWykonaj and draws four strip rectangles. It then
' takes one of two paths set by the sb_SygnaturaNaKrawedzi switch: two AddSignatureMarks calls
' when the switch is off, or up to eight DrawSignatureMark calls filtered by RadioSd, RadioSg and
' RadioSgd when it is on. Apart from d, e and i, every input comes from shared form and settings
' state, so that state must be set before any of these subs runs.
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer
    ''' <summary>
    ''' The page pair for position d is 2(d-1)+1-k and 2(d-1)+2-k, and the row argument is e*2+i.
    ''' For example, d=3 and k=1 give pages 4 and 5, and e=2 with i=1 gives row 5. Here the lower
    ''' page takes slot 2 and the higher page slot 1, and with the switch off both are drawn at
    ''' rotation 180 with a True flag.
    ''' </summary>
    Public Sub DrawEdgeMarksAscending(d As Integer, e As Integer, i As Integer)
        ' k is the entry of Licznik_niepelnych_F_po_rozcięciu_D2P selected by
        ' licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet. It lowers both page numbers by
        ' the same amount, so the pair stays consecutive.
        Dim k As Integer = My.Forms.Form_PasekWykonaj.Licznik_niepelnych_F_po_rozcięciu_D2P(My.Forms.Form_PasekWykonaj.licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet)
        'Przesunięcia globalne
        DrawStripRectangle(2, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
        DrawStripRectangle(1, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)

        DrawStripRectangle(2, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
        DrawStripRectangle(1, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)

        ' With the switch off, no radio option is consulted, so each page of the pair always gets
        ' exactly one AddSignatureMarks call.
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
            'sygnatura górna
            'sygnatura dolna 
            AddSignatureMarks(((d - 1) * 2) + 1 - k, e * 2 + i, 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            AddSignatureMarks(((d - 1) * 2) + 2 - k, e * 2 + i, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)

        End If

        ' With the switch on, every call is gated. RadioSgd passes both guards and draws all eight
        ' marks, while RadioSd or RadioSg alone draws four. If none of the three is checked,
        ' nothing is drawn here. Following the labels, a fourth argument of 1 with False goes with
        ' the upper signature, and 2 with True with the lower.
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
            'sygnatura górna
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(((d - 1) * 2) + 1 - k, e * 2 + i, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            ' Within each page, the RadioSd mark uses rotation 90 and the RadioSg mark rotation
            ' 270. On the first page the 270 mark is shifted by +XPosition/2, and on the second
            ' page the 90 mark by -XPosition/2, so the two pages are offset in opposite
            ' directions.
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(((d - 1) * 2) + 1 - k, e * 2 + i, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
            'sygnatura dolna 
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(((d - 1) * 2) + 1 - k, e * 2 + i, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(((d - 1) * 2) + 1 - k, e * 2 + i, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)

            ' The second page uses slots 1 and 0, one slot lower than the first page's slots 2 and
            ' 1.
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(((d - 1) * 2) + 2 - k, e * 2 + i, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(((d - 1) * 2) + 2 - k, e * 2 + i, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(((d - 1) * 2) + 2 - k, e * 2 + i, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(((d - 1) * 2) + 2 - k, e * 2 + i, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)

        End If
    End Sub

    ''' <summary>
    ''' The geometry is the same as the ascending order, but the higher page 2(d-1)+2-k takes slot 2
    ''' and the lower page slot 1. With d=3 and k=1, page 5 goes to slot 2 and page 4 to slot 1.
    ''' With the switch off, both marks use rotation 0 and a False flag instead of 180 and True.
    ''' </summary>
    Public Sub DrawEdgeMarksDescending(d As Integer, e As Integer, i As Integer)
        Dim k As Integer = My.Forms.Form_PasekWykonaj.Licznik_niepelnych_F_po_rozcięciu_D2P(My.Forms.Form_PasekWykonaj.licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet)
        'Przesunięcia globalne
        DrawStripRectangle(2, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
        DrawStripRectangle(1, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)

        DrawStripRectangle(2, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
        DrawStripRectangle(1, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)

        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
            'sygnatura górna
            AddSignatureMarks(((d - 1) * 2) + 2 - k, e * 2 + i, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            AddSignatureMarks(((d - 1) * 2) + 1 - k, e * 2 + i, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)

        End If

        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
            'sygnatura górna
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(((d - 1) * 2) + 2 - k, e * 2 + i, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(((d - 1) * 2) + 2 - k, e * 2 + i, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
            'sygnatura dolna 
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(((d - 1) * 2) + 2 - k, e * 2 + i, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(((d - 1) * 2) + 2 - k, e * 2 + i, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)

            ' The lower page sits in slots 1 and 0 and takes the -XPosition/2 offset on its
            ' rotation-90 mark, matching the second page of the ascending order.
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(((d - 1) * 2) + 1 - k, e * 2 + i, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(((d - 1) * 2) + 1 - k, e * 2 + i, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(((d - 1) * 2) + 1 - k, e * 2 + i, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(((d - 1) * 2) + 1 - k, e * 2 + i, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)

        End If


    End Sub

    ''' <summary>
    ''' This order keeps the ascending page-to-slot mapping and rotation 180 with the switch off.
    ''' The difference is that the second page's mark gets a False flag while the first page keeps
    ''' True.
    ''' </summary>
    Public Sub DrawEdgeMarksMixed(d As Integer, e As Integer, i As Integer)
        Dim k As Integer = My.Forms.Form_PasekWykonaj.Licznik_niepelnych_F_po_rozcięciu_D2P(My.Forms.Form_PasekWykonaj.licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet)
        'Przesunięcia globalne
        DrawStripRectangle(2, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
        DrawStripRectangle(1, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)

        DrawStripRectangle(2, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
        DrawStripRectangle(1, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)

        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
            'sygnatura górna
            'sygnatura dolna 
            AddSignatureMarks(((d - 1) * 2) + 1 - k, e * 2 + i, 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            AddSignatureMarks(((d - 1) * 2) + 2 - k, e * 2 + i, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)

        End If

        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
            'sygnatura górna
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(((d - 1) * 2) + 1 - k, e * 2 + i, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(((d - 1) * 2) + 1 - k, e * 2 + i, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
            'sygnatura dolna 
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(((d - 1) * 2) + 1 - k, e * 2 + i, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(((d - 1) * 2) + 1 - k, e * 2 + i, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)

            ' For the second page this order swaps the rotations between slots. Slot 0 gets the
            ' RadioSd rotation-90 mark with no offset, and slot 1 gets the RadioSg rotation-270
            ' mark at -XPosition/2. The ascending order does the reverse: slot 0 at 270 with no
            ' offset, and slot 1 at 90.
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(((d - 1) * 2) + 2 - k, e * 2 + i, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(((d - 1) * 2) + 2 - k, e * 2 + i, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(((d - 1) * 2) + 2 - k, e * 2 + i, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(((d - 1) * 2) + 2 - k, e * 2 + i, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 270)

        End If

    End Sub

End Module
End Namespace
