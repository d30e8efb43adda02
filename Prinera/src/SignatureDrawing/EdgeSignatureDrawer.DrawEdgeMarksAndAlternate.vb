' Places the glue strips and signature marks for one sheet position in one of two layout modes,
' "Impozycja" or "Cecha". Each sub first reads a counter for the current set from
' Form_PasekWykonaj. It then turns i, j and k into the two indices passed to every signature call.
' Which calls run is decided by controls on Znaczniki_Sygnatura: sb_SygnaturaNaKrawedzi picks
' between single DrawSignatureMark calls and the edge groups, RadioSd or RadioSgd enables the
' large group, and RadioSg or RadioSgd enables the medium group. DrawEdgeMarks and
' DrawEdgeMarksAlternate differ only in their "Impozycja" branches, and their "Cecha" branches
' match call for call. Nothing is returned, since all output goes through DrawGlueStrip,
' DrawSignatureMark, AddSignatureMarks and DrawSignatureStripe.
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

    '''''''''''''Obsługa Sygnatury
    Public Sub DrawEdgeMarks(ByVal i As Integer, ByVal j As Integer, ByVal k As Integer, ByVal NazwaMetody As String)

        ' Takes the element of Licznik_niepelnych_F_po_rozcięciu_D2P at the index held in
        ' licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet. The lookup runs before
        ' NazwaMetody is checked, so it runs even when nothing is drawn. Its value is subtracted
        ' from the first index of every signature call below, and nothing in this sub changes it.
        Dim liczba_niepelnych_rozcietych_F = My.Forms.Form_PasekWykonaj.Licznik_niepelnych_F_po_rozcięciu_D2P(My.Forms.Form_PasekWykonaj.licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet)

        ' Only NazwaMetody equal to "Impozycja" or "Cecha" draws anything, and any other value
        ' leaves the sheet with no glue strips or marks from this sub.
        If NazwaMetody = "Impozycja" Then

            ' The two glue strips are mirrored at minus and plus half of XPosition, and both use
            ' second argument 2, whereas DrawEdgeMarksAlternate uses 1 in the same place.
            DrawGlueStrip(1, 2, -SettingsExport.SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 2, SettingsExport.SettingsExporter.XPosition / 2)

            ' With the edge option off, only one mark is drawn, with arguments (1, 2, True) and
            ' rotation 270, and the radio buttons are not consulted at all.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
                ' The first index is (i - 1) * 2 + 1 minus the counter, and the second is j * 2 +
                ' k. For example, i = 3, counter 1, j = 2 and k = 1 give 3 - 1 + 1 = 4...
                ' precisely (3 - 1) * 2 + 1 - 1 = 4 and 2 * 2 + 1 = 5. Every signature call in
                ' both subs repeats these two expressions, so changing the formula means changing
                ' all of them.
                DrawSignatureMark((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            End If

            ' With the edge option on, nothing beyond the glue strips is drawn unless RadioSd,
            ' RadioSg or RadioSgd is checked. RadioSgd satisfies both conditions, so it produces
            ' the large and the medium groups together.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

                'Sygnatura Duże
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    ' In this branch the large group puts marks at minus half of StripHeightLimit,
                    ' rotated 180, for argument sets (1, 1, True) and (2, 1, False). The stripes
                    ' at plus half follow for the same two sets.
                    AddSignatureMarks((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExport.SettingsExporter.StripHeightLimit / 2, 180)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExport.SettingsExporter.StripHeightLimit / 2, 180)
                End If


                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, SettingsExport.SettingsExporter.StripHeightLimit / 2)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, SettingsExport.SettingsExporter.StripHeightLimit / 2)
                End If


                'Sygnatury Średnie
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    ' The medium group is four marks at zero offset: the pairs with third argument
                    ' 2 are rotated 180 and the pairs with 0 keep rotation 0. These four calls are
                    ' identical in all four branches of the module.
                    AddSignatureMarks((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If


                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If

            End If

        End If

        ' This branch is repeated unchanged in DrawEdgeMarksAlternate, so an edit here must be
        ' copied there to keep the two subs giving the same Cecha output.
        If NazwaMetody = "Cecha" Then

            ' Four glue strips are drawn, with second argument 2 and 1 at each of minus and plus
            ' half of XPosition. That is both the strips of this sub's Impozycja branch and those
            ' of the Alternate's.
            DrawGlueStrip(1, 2, -SettingsExport.SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 1, -SettingsExport.SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 2, SettingsExport.SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 1, SettingsExport.SettingsExporter.XPosition / 2)

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
                ' With the edge option off, both single marks are drawn: the 270 mark that
                ' Impozycja uses here and the 90 mark that Impozycja uses in
                ' DrawEdgeMarksAlternate.
                DrawSignatureMark((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                DrawSignatureMark((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If

            ' With the option on but no radio checked, only the four glue strips remain.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then


                'Sygnatury duze

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    ' The large group here is crosswise. At minus half height, set (1, 1, True)
                    ' gets a stripe and (2, 1, False) gets a mark rotated 180. At plus half
                    ' height, (1, 1, True) gets a mark rotated 0 and (2, 1, False) gets a stripe.
                    DrawSignatureStripe((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExport.SettingsExporter.StripHeightLimit / 2, 180)
                End If


                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, SettingsExport.SettingsExporter.StripHeightLimit / 2, 0)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, SettingsExport.SettingsExporter.StripHeightLimit / 2)
                End If


                'Sygnatury Średnie
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If


                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Takes the same arguments and computes the same indices as DrawEdgeMarks, so choosing this
    ''' sub over that one changes only the Impozycja output.
    ''' </summary>
    Public Sub DrawEdgeMarksAlternate(ByVal i As Integer, ByVal j As Integer, ByVal k As Integer, ByVal NazwaMetody As String)

        ' The counter is read at entry, so its value at call time is the one subtracted in every
        ' call below.
        Dim liczba_niepelnych_rozcietych_F = My.Forms.Form_PasekWykonaj.Licznik_niepelnych_F_po_rozcięciu_D2P(My.Forms.Form_PasekWykonaj.licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet)

        If NazwaMetody = "Impozycja" Then

            ' Both glue strips use second argument 1 here, against 2 in the Impozycja branch of
            ' DrawEdgeMarks, at the same mirrored offsets.
            DrawGlueStrip(1, 1, -SettingsExport.SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 1, SettingsExport.SettingsExporter.XPosition / 2)

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then

                ' The single mark uses (1, 1, False) with rotation 90, the counterpart of the (1,
                ' 2, True) mark rotated 270 in DrawEdgeMarks.
                DrawSignatureMark((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)

            End If

            ' As in DrawEdgeMarks, RadioSgd turns on both groups below, and with no radio checked
            ' only the glue strips are drawn.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

                'Sygnatura Duże
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    ' Compared with DrawEdgeMarks, the large group is reversed: stripes go at
                    ' minus half of StripHeightLimit and marks at plus half. The marks also use
                    ' rotation 0 instead of 180.
                    DrawSignatureStripe((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
                End If


                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    ' Both marks of the large group here share offset plus half height and
                    ' rotation 0, differing only in the third and fifth arguments.
                    AddSignatureMarks((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, SettingsExport.SettingsExporter.StripHeightLimit / 2, 0)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, SettingsExport.SettingsExporter.StripHeightLimit / 2, 0)
                End If


                'Sygnatury Średnie
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    ' The medium group keeps the same four calls, offsets and rotations as every
                    ' other branch.
                    AddSignatureMarks((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If


                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If

            End If

        End If

        ' This branch is call for call the same as the Cecha branch of DrawEdgeMarks, including
        ' the four glue strips and the crosswise large group.
        If NazwaMetody = "Cecha" Then

            DrawGlueStrip(1, 2, -SettingsExport.SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 1, -SettingsExport.SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 2, SettingsExport.SettingsExporter.XPosition / 2)
            DrawGlueStrip(1, 1, SettingsExport.SettingsExporter.XPosition / 2)

            ' With the edge option off, both single marks are drawn, rotated 270 and 90, as in the
            ' Cecha branch of DrawEdgeMarks.
            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
                DrawSignatureMark((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                DrawSignatureMark((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If

            If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                'Sygnatury duze
                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    ' At minus half height, set (1, 1, True) gets a stripe while (2, 1, False)
                    ' gets a mark rotated 180. The roles swap at plus half height below.
                    DrawSignatureStripe((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, -SettingsExport.SettingsExporter.StripHeightLimit / 2, 180)
                End If


                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, SettingsExport.SettingsExporter.StripHeightLimit / 2, 0)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureStripe((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, SettingsExport.SettingsExporter.StripHeightLimit / 2)
                End If


                'Sygnatury Średnie
                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    ' The medium group again has two pairs at zero offset, with third argument 2
                    ' rotated 180 and third argument 0 unrotated.
                    AddSignatureMarks((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                End If


                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If

                If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked = True Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    AddSignatureMarks((i - 1) * 2 + 1 - liczba_niepelnych_rozcietych_F, (j) * 2 + k, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                End If
            End If
        End If

    End Sub

End Module
End Namespace
