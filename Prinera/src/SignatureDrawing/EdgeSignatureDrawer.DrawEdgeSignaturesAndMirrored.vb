' Draws signature marks on the sheet edges for one cell, addressed by d, e and i, by making a
' fixed set of DrawSignatureMarkRectangle calls. Both subs read shared form state each time they
' run: the edge-signature switch, the selected brand symbol, the Sg/Sd/Sgd radio buttons, the
' signature source, the exporter's XPosition, and a per-set counter k that shifts the columns
' left. The brand decides which of two adjacent columns gets the positive half-offset, and the
' radio buttons decide which marks in each column are drawn. The mirrored variant uses different
' arguments only for column 2d-k.
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

    ''' <summary>
    ''' Each cell d maps to two adjacent columns, (d-1)*2+2-k, which is 2d-k, and (d-1)*2+1-k, which
    ''' is 2d-1-k, on row e*2+i. For d=3, e=2, i=1 and k=1 the columns are 5 and 4 on row 5; with
    ''' k=0 they are 6 and 5.
    ''' </summary>
    Public Sub DrawEdgeSignatures(d As Integer, e As Integer, i As Integer)
        ' k is read from the form's counter array at the index of the current set on every call,
        ' so calls made before and after that index changes land in different columns; it is
        ' subtracted from both columns.
        Dim k As Integer = My.Forms.Form_PasekWykonaj.Licznik_niepelnych_F_po_rozcięciu_D2P(My.Forms.Form_PasekWykonaj.licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet)

        ' When the edge-signature switch is off, nothing is drawn, whatever the brand or radio
        ' choice.
        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
            ' For brand B, column 2d-k takes the positive half of XPosition and column 2d-1-k
            ' takes the negative half. If the selected symbol matches neither brand B nor brand C,
            ' the sub draws nothing.
            If (My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol) Then
                ' Sg enables the calls with third argument 1 and a ±XPosition/2 offset, Sd enables
                ' the calls with third argument 2 or 0 and zero offset, and Sgd enables both, so
                ' Sgd draws four marks per column. The fourth and fifth arguments always travel
                ' together as the pairs (1,0) and (2,1).
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - k, e * 2 + i, 1, 1, 0, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0.0F)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - k, e * 2 + i, 2, 1, 0, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                ' Repeats the two column-2d-k marks with the (2,1) argument pair instead of (1,0).
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - k, e * 2 + i, 1, 2, 1, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0.0F)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - k, e * 2 + i, 2, 2, 1, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)

                ' For column 2d-1-k the Sg mark is shifted by minus XPosition/2, and the Sd mark
                ' uses third argument 0 instead of 2.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - k, e * 2 + i, 1, 1, 0, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0.0F)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - k, e * 2 + i, 0, 1, 0, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - k, e * 2 + i, 1, 2, 1, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0.0F)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - k, e * 2 + i, 0, 2, 1, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            ' Brand C swaps the columns relative to brand B: column 2d-1-k gets the +XPosition/2
            ' mark and third argument 2, while column 2d-k gets the negative offset and third
            ' argument 0. The two brand checks are separate Ifs, not ElseIf, so both are tested on
            ' every call.
            If (My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol) Then
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - k, e * 2 + i, 1, 1, 0, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0.0F)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - k, e * 2 + i, 2, 1, 0, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - k, e * 2 + i, 1, 2, 1, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0.0F)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - k, e * 2 + i, 2, 2, 1, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)

                ' Column 2d-k for brand C is built like column 2d-1-k for brand B.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - k, e * 2 + i, 1, 1, 0, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0.0F)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - k, e * 2 + i, 0, 1, 0, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - k, e * 2 + i, 1, 2, 1, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0.0F)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - k, e * 2 + i, 0, 2, 1, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Takes the same arguments and checks the same gates as DrawEdgeSignatures, and computes the
    ''' columns the same way. Only the calls for column 2d-k differ, where the Sg and Sd radio
    ''' buttons trade argument sets.
    ''' </summary>
    Public Sub DrawEdgeSignaturesMirrored(d As Integer, e As Integer, i As Integer)
        ' For d=2 and k=0 this gives columns 4 and 3.
        Dim k As Integer = My.Forms.Form_PasekWykonaj.Licznik_niepelnych_F_po_rozcięciu_D2P(My.Forms.Form_PasekWykonaj.licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet)

        If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
            If (My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandB.Symbol) Then
                ' Compared with the non-mirrored brand B block, column 2d-k draws the
                ' third-argument-2, zero-offset mark when Sg is chosen and the +XPosition/2 mark
                ' when Sd is chosen. With Sgd the set of calls is the same and only their order
                ' changes.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - k, e * 2 + i, 2, 1, 0, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - k, e * 2 + i, 1, 1, 0, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0.0F)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - k, e * 2 + i, 2, 2, 1, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - k, e * 2 + i, 1, 2, 1, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0.0F)

                ' Column 2d-1-k keeps exactly the arguments of the non-mirrored brand B block.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - k, e * 2 + i, 1, 1, 0, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0.0F)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - k, e * 2 + i, 0, 1, 0, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - k, e * 2 + i, 1, 2, 1, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0.0F)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - k, e * 2 + i, 0, 2, 1, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
            End If
            ' Brand C column 2d-1-k is identical to the non-mirrored version.
            If (My.Forms.Form_Glowna.rm_Marki.Symbol = My.Forms.Form_Glowna.BrandC.Symbol) Then
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - k, e * 2 + i, 1, 1, 0, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0.0F)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - k, e * 2 + i, 2, 1, 0, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - k, e * 2 + i, 1, 2, 1, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0.0F)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 1 - k, e * 2 + i, 2, 2, 1, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)

                ' In column 2d-k, Sg selects third argument 0 with no offset and Sd selects the
                ' -XPosition/2 mark, the reverse of DrawEdgeSignatures.
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - k, e * 2 + i, 0, 1, 0, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - k, e * 2 + i, 1, 1, 0, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0.0F)
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - k, e * 2 + i, 0, 2, 1, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0.0F, 0.0F)
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMarkRectangle((d - 1) * 2 + 2 - k, e * 2 + i, 1, 2, 1, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0.0F)
            End If
        End If

    End Sub

End Module
End Namespace
