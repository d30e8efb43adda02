' Places signature marks along edges by calling DrawSignatureMarkRectangle and
' DrawSignatureStripe. Every call is gated by the sb_SygnaturaNaKrawedzi switch on
' Znaczniki_Sygnatura and by its RadioSd, RadioSg and RadioSgd options; RadioSgd enables both the
' Sd-gated and the Sg-gated calls. The two rectangle routines turn d and e into a pair of adjacent
' column indices and a row index, then choose a call pattern by comparing rm_Marki.Symbol on
' Form_Glowna with BrandB and BrandC. The two stripe routines pass d and e through unchanged. All
' settings are read from shared form state on each call, and nothing is cached between calls.
Imports SettingsExport

Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer


    ''' <summary>
    ''' Draws up to eight rectangles on a pair of adjacent columns in row e*2+i. For example, d=3,
    ''' e=1, i=0 and an incomplete-piece count of 1 give columns (3-1)*2+1-1=4 and 5, and row 2.
    ''' Each column gets one call with fourth argument 1 (flag False) and one with fourth argument 2
    ''' (flag True). The horizontal offset is 0, +XPosition/2 or -XPosition/2.
    ''' </summary>
    Public Sub Wstaw_znacznikDataMatrix_rDtrDtrBB_Ddor_HD_WD_HG_WG_D2P(ByVal d As Integer, ByVal e As Integer, ByVal i As Integer)

        ' The count comes from the array entry chosen by the current-set counter. Subtracting it
        ' from both column indices shifts the pair left. When the count exceeds (d-1)*2, the first
        ' column index becomes zero or negative and is passed on as is.
        Dim liczba_sztuk_niepelnych As Integer = Form_PasekWykonaj.Licznik_niepelnych_F_po_rozcięciu_D2P(Form_PasekWykonaj.licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet)

        ' With the switch off, nothing is drawn and the method has no effect.
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then


            ' In the BrandB pattern, the first column gets third argument 2 at offset 0 under Sd,
            ' and third argument 1 shifted right by half of XPosition under Sg.
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - liczba_sztuk_niepelnych, e * 2 + i, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - liczba_sztuk_niepelnych, e * 2 + i, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2.0F, 0.0F)


                If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - liczba_sztuk_niepelnych, e * 2 + i, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - liczba_sztuk_niepelnych, e * 2 + i, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2.0F, 0.0F)


                ' In the BrandB pattern, the second column gets third argument 1 shifted left by
                ' half of XPosition under Sd, and third argument 0 at offset 0 under Sg. The Sd
                ' and Sg marks therefore mirror the first column's layout.
                If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - liczba_sztuk_niepelnych, e * 2 + i, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2.0F, 0.0F)
                If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - liczba_sztuk_niepelnych, e * 2 + i, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)

                If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - liczba_sztuk_niepelnych, e * 2 + i, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2.0F, 0.0F)
                If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - liczba_sztuk_niepelnych, e * 2 + i, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If

            ' This is a separate If, not an ElseIf. If BrandB and BrandC ever held the same
            ' symbol, both patterns would be drawn. In BrandC, the second column gets third
            ' argument 1 shifted right under Sd, and third argument 2 at offset 0 under Sg.
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then

                If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - liczba_sztuk_niepelnych, e * 2 + i, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2.0F, 0.0F)
                If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - liczba_sztuk_niepelnych, e * 2 + i, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)

                If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - liczba_sztuk_niepelnych, e * 2 + i, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2.0F, 0.0F)
                If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - liczba_sztuk_niepelnych, e * 2 + i, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)


                ' In BrandC, the first column gets third argument 0 at offset 0 under Sd, and
                ' third argument 1 shifted left by half of XPosition under Sg.
                If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - liczba_sztuk_niepelnych, e * 2 + i, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - liczba_sztuk_niepelnych, e * 2 + i, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2.0F, 0.0F)

                If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - liczba_sztuk_niepelnych, e * 2 + i, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - liczba_sztuk_niepelnych, e * 2 + i, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2.0F, 0.0F)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Uses the same column and row arithmetic and the same incomplete-piece shift as
    ''' Wstaw_znacznikDataMatrix_rDtrDtrBB_Ddor_HD_WD_HG_WG_D2P. The BrandB second-column calls are
    ''' identical. In the first column, the gating is swapped: third argument 2 now depends on Sg,
    ''' and the right-shifted third argument 1 depends on Sd.
    ''' </summary>
    Public Sub DrawEdgeSignaturesMirrored2(ByVal d As Integer, ByVal e As Integer, ByVal i As Integer)

        Dim liczba_sztuk_niepelnych As Integer = Form_PasekWykonaj.Licznik_niepelnych_F_po_rozcięciu_D2P(Form_PasekWykonaj.licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet)

        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then

                ' Within each column, the calls for fourth argument 1 and 2 alternate here rather
                ' than being grouped by column position, so the drawing order differs from the
                ' first method.
                If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - liczba_sztuk_niepelnych, e * 2 + i, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - liczba_sztuk_niepelnych, e * 2 + i, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2.0F, 0.0F)
                If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - liczba_sztuk_niepelnych, e * 2 + i, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - liczba_sztuk_niepelnych, e * 2 + i, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2.0F, 0.0F)

                If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - liczba_sztuk_niepelnych, e * 2 + i, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2.0F, 0.0F)
                If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - liczba_sztuk_niepelnych, e * 2 + i, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - liczba_sztuk_niepelnych, e * 2 + i, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2.0F, 0.0F)
                If Znaczniki_Sygnatura.RadioSg.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - liczba_sztuk_niepelnych, e * 2 + i, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If

            ' The BrandC branch has only Sd-gated calls, so selecting RadioSg alone draws nothing
            ' for this brand. All four calls use third argument 1: the second column is shifted
            ' right by half of XPosition and the first column left by half of XPosition.
            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then

                If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - liczba_sztuk_niepelnych, e * 2 + i, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2.0F, 0.0F)
                If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - liczba_sztuk_niepelnych, e * 2 + i, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2.0F, 0.0F)
                If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - liczba_sztuk_niepelnych, e * 2 + i, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2.0F, 0.0F)
                If Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - liczba_sztuk_niepelnych, e * 2 + i, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2.0F, 0.0F)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Passes d and e straight to DrawSignatureStripe, with no incomplete-piece shift and no brand
    ''' check. RadioSg alone draws nothing. The four stripes use (third, fourth, flag) values of
    ''' (2,2,False), (1,2,True), (1,0,True) and (2,0,False); the flag is True exactly when the third
    ''' argument is 1. Because And and Or do not short-circuit, every operand in each condition is
    ''' evaluated on every line.
    ''' </summary>
    Public Sub DrawCornerSignatures(ByVal d As Integer, ByVal e As Integer)

        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then DrawSignatureStripe(d, e, 2, 2, False, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then DrawSignatureStripe(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then DrawSignatureStripe(d, e, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then DrawSignatureStripe(d, e, 2, 0, False, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)

    End Sub
    ''' <summary>
    ''' Makes the same four DrawSignatureStripe calls as DrawCornerSignatures, with the same
    ''' arguments and conditions, so both produce the same marks for the same d and e. An edit to
    ''' one method does not carry over to the other.
    ''' </summary>
    Public Sub DrawBoundarySignatures(ByVal d As Integer, ByVal e As Integer)

        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then DrawSignatureStripe(d, e, 2, 2, False, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then DrawSignatureStripe(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then DrawSignatureStripe(d, e, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True And (Znaczniki_Sygnatura.RadioSd.Checked Or Znaczniki_Sygnatura.RadioSgd.Checked) Then DrawSignatureStripe(d, e, 2, 0, False, Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)

    End Sub

End Module
End Namespace
