' Places glue strips and signature marks for one sheet position when signatures are drawn as
' wrappers, in a normal edge layout, a rotated edge layout and a per-cell layout. Each routine
' first draws the same four glue strips at plus and minus half of SettingsExporter.XPosition, then
' branches on the sb_SygnaturaNaKrawedzi switch of Znaczniki_Sygnatura. With the switch off, two
' marks go through DrawSignatureMark. With it on, each mark is a separate AddSignatureMarks call
' guarded by RadioSd, RadioSg or RadioSgd, and RadioSgd enables both groups. The two edge routines
' take a column shift from Form_PasekWykonaj, so that form's counter and current-set index must be
' ready before they run.
Imports SettingsExport

Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

#Region "Metody do orientacji i grubości linii."

#Region "Papier dziurkowany"

#Region "Sygnatury jako obwolucie"

    ''' <summary>
    ''' Column indices are built from d as a pair, (d - 1) * 2 + 1 and (d - 1) * 2 + 2, each reduced
    ''' by przesun. The row is e * 2 + i.
    ''' </summary>
    Public Sub DrawEdgeSignatures3(ByVal d As Integer, ByVal e As Integer, ByVal i As Integer)
        ' przesun is read from Form_PasekWykonaj at its current-set index and is subtracted from
        ' every column index below, so it moves all marks of this call by the same number of
        ' columns.
        Dim przesun As Integer = Form_PasekWykonaj.Licznik_niepelnych_F_po_rozcięciu_D2P(Form_PasekWykonaj.licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet)

        'Wartości do środkowego wycinania w wysokości formatu
        DrawGlueStrip(1, 1, -((SettingsExporter.XPosition / 2)))
        DrawGlueStrip(1, 2, -((SettingsExporter.XPosition / 2)))
        DrawGlueStrip(1, 1, ((SettingsExporter.XPosition / 2)))
        DrawGlueStrip(1, 2, ((SettingsExporter.XPosition / 2)))

        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then

            ' Example: d = 3, e = 2, i = 1 and przesun = 1 give column (3 - 1) * 2 + 2 - 1 = 5 for
            ' this mark and 4 for the next, both on row 2 * 2 + 1 = 5 at rotation 270.
            DrawSignatureMark((d - 1) * 2 + 2 - przesun, e * 2 + i, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            DrawSignatureMark((d - 1) * 2 + 1 - przesun, e * 2 + i, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)


        End If

        ' Each mark has its own If. With RadioSgd checked all eight calls run, with RadioSd only
        ' the four 180-degree calls run, and with RadioSg only the four 0-degree calls run.
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

            If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                ' Marks come in pairs that differ only in the third argument (1 or 2) and the
                ' fifth (True or False). This 180-degree pair uses minus half of StripHeightLimit
                ' as its offset, while the 0-degree pair with the same fourth argument below uses
                ' plus half, so the two offsets mirror each other.
                AddSignatureMarks((d - 1) * 2 + 1 - przesun, e * 2 + i, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, -((SettingsExporter.StripHeightLimit / 2)), 180)
            End If
            If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                AddSignatureMarks((d - 1) * 2 + 1 - przesun, e * 2 + i, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, -((SettingsExporter.StripHeightLimit / 2)), 180)

            End If

            If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                AddSignatureMarks((d - 1) * 2 + 2 - przesun, e * 2 + i, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2, 0)
            End If
            If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                AddSignatureMarks((d - 1) * 2 + 2 - przesun, e * 2 + i, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, ((SettingsExporter.StripHeightLimit / 2)), 0)
            End If

            If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                ' These pairs use fourth argument 0 or 2 and no offset, unlike the argument-1
                ' pairs above that carry the half-strip shift.
                AddSignatureMarks((d - 1) * 2 + 1 - przesun, e * 2 + i, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
            If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                AddSignatureMarks((d - 1) * 2 + 1 - przesun, e * 2 + i, 2, 0, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If

            If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                AddSignatureMarks((d - 1) * 2 + 2 - przesun, e * 2 + i, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                AddSignatureMarks((d - 1) * 2 + 2 - przesun, e * 2 + i, 2, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If


        End If


    End Sub

    ''' <summary>
    ''' Mirrors DrawEdgeSignatures3. Outside edge mode, the odd column gets the argument-1 mark and
    ''' the even column the argument-2 mark, both with False and rotation 90. In edge mode each pair
    ''' moves to the other column of the two, and the radio groups are swapped: RadioSg now selects
    ''' the 180-degree marks and RadioSd the 0-degree ones.
    ''' </summary>
    Public Sub DrawEdgeSignaturesRotated(ByVal d As Integer, ByVal e As Integer, ByVal i As Integer)
        Dim przesun As Integer = Form_PasekWykonaj.Licznik_niepelnych_F_po_rozcięciu_D2P(Form_PasekWykonaj.licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet)
        'Wartości do środkowego wycinania w wysokości formatu
        DrawGlueStrip(1, 1, -((SettingsExporter.XPosition / 2)))
        DrawGlueStrip(1, 2, -((SettingsExporter.XPosition / 2)))
        DrawGlueStrip(1, 1, ((SettingsExporter.XPosition / 2)))
        DrawGlueStrip(1, 2, ((SettingsExporter.XPosition / 2)))

        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then

            DrawSignatureMark((d - 1) * 2 + 1 - przesun, e * 2 + i, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            DrawSignatureMark((d - 1) * 2 + 2 - przesun, e * 2 + i, 1, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)


        End If

        ' The offsets stay tied to rotation as in DrawEdgeSignatures3: 180 degrees with minus half
        ' of StripHeightLimit, 0 degrees with plus half.
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

            If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                AddSignatureMarks((d - 1) * 2 + 2 - przesun, e * 2 + i, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, -((SettingsExporter.StripHeightLimit / 2)), 180)
            End If
            If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                AddSignatureMarks((d - 1) * 2 + 2 - przesun, e * 2 + i, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, -((SettingsExporter.StripHeightLimit / 2)), 180)

            End If

            If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                AddSignatureMarks((d - 1) * 2 + 1 - przesun, e * 2 + i, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, SettingsExporter.StripHeightLimit / 2, 0)
            End If
            If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                AddSignatureMarks((d - 1) * 2 + 1 - przesun, e * 2 + i, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, ((SettingsExporter.StripHeightLimit / 2)), 0)
            End If

            If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                AddSignatureMarks((d - 1) * 2 + 2 - przesun, e * 2 + i, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
            If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                AddSignatureMarks((d - 1) * 2 + 2 - przesun, e * 2 + i, 2, 0, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If

            If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                AddSignatureMarks((d - 1) * 2 + 1 - przesun, e * 2 + i, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                AddSignatureMarks((d - 1) * 2 + 1 - przesun, e * 2 + i, 2, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Uses d and e directly as column and row, with no przesun shift and no i term, and passes no
    ''' half-strip offset to any mark.
    ''' </summary>
    Public Sub DrawCellSignatures(ByVal d As Integer, ByVal e As Integer)


        'Wartości do środkowego wycinania w wysokości formatu
        DrawGlueStrip(1, 1, -((SettingsExporter.XPosition / 2)))
        DrawGlueStrip(1, 2, -((SettingsExporter.XPosition / 2)))
        DrawGlueStrip(1, 1, ((SettingsExporter.XPosition / 2)))
        DrawGlueStrip(1, 2, ((SettingsExporter.XPosition / 2)))

        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then

            ' Unlike the edge routines, the first mark passes True and the second passes False,
            ' both at rotation 90.
            DrawSignatureMark(d, e, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            DrawSignatureMark(d, e, 1, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)

        End If

        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

            ' Only this mark depends on RadioSg. The other four follow RadioSd, so RadioSg alone
            ' adds one mark, RadioSd alone adds four (two at 180 degrees, two at 0), and RadioSgd
            ' adds all five.
            If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                AddSignatureMarks(d, e, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                AddSignatureMarks(d, e, 2, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)

            End If

            ' Together with the mark above, this gives both third-argument values 1 and 2 at
            ' rotation 180, but for different fourth arguments (2 here, 2 above) and different
            ' fifth arguments.
            If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                AddSignatureMarks(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If


            If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                AddSignatureMarks(d, e, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
            If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                AddSignatureMarks(d, e, 2, 0, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)

            End If

        End If
    End Sub

#End Region

#End Region

#End Region


End Module
End Namespace
