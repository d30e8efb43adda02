' Draws strip rectangles and signature marks along one edge of a layout: DrawEdgeMarks2 works from
' column 2 and DrawOppositeEdgeMarks from column 1, and each also covers the other column when k
' is "0/1". Both subs turn d, e and i into the pair of indices passed to every mark call,
' subtracting an entry of Form_PasekWykonaj.Licznik_niepelnych_F_po_rozcięciu_D2P from the first.
' The Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi setting chooses between AddSignatureMarks calls
' and a set of DrawSignatureMark calls, which the RadioSg, RadioSd and RadioSgd buttons filter. In
' each branch the rectangles are drawn before the marks. All settings are read from shared form
' state at call time.
Imports SettingsExport

Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer


    ''' <summary>
    ''' Draws marks for the column-2 edge, with k choosing the layout; any k other than exactly
    ''' "1/0" or "0/1" draws nothing.
    ''' </summary>
    Public Sub DrawEdgeMarks2(ByVal d As Integer, ByVal e As Integer, ByVal i As Integer, ByVal k As String)
        ' Read once, so every call below uses the same offset. With d = 3 and a count of 1 the
        ' first index is (3 - 1) * 2 + 1 - 1 = 4; with e = 2 and i = 1 the second index is 2 * 2 +
        ' 1 = 5.
        Dim count_licznik_niepelnych_F_po_rozcięciu As Integer = Form_PasekWykonaj.Licznik_niepelnych_F_po_rozcięciu_D2P(Form_PasekWykonaj.licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet)
        If k = "1/0" Then
            ' The offsets are symmetric about zero: a StripHeightLimit of 10 gives -5 and 5, and
            ' dividing by 2.0F keeps the fraction for odd limits.
            DrawStripRectangle(2, 1, -SettingsExporter.StripHeightLimit / 2.0F)
            DrawStripRectangle(2, 1, SettingsExporter.StripHeightLimit / 2.0F)
            ' With edge signatures off, one AddSignatureMarks call at (2, 1) with True and
            ' rotation 180 takes the place of the whole DrawSignatureMark set below.
            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
                AddSignatureMarks(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 2, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            ' With edge signatures on, marks go at (1,1), (1,2), (0,1), (0,2), (2,1) and (2,2),
            ' and every call whose second position argument is 2 passes True.
            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                ' RadioSgd enables both groups. RadioSg enables only this position-1 pair, and
                ' RadioSd enables only the position-0 and position-2 pairs below.
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                ' In the "1/0" layout, positions 1 and 0 are rotated 270 and position 2 is rotated
                ' 90.
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                ' The position-2 pair is last in every branch and always turns the opposite way
                ' (90) from position 0 (270).
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
            End If
        End If
        ' The "0/1" layout spans both columns, so column 1 gets rectangles and a mark here as well
        ' as column 2.
        If k = "0/1" Then
            ' Each offset draws column 2 first and then column 1, lower offset before upper;
            ' DrawOppositeEdgeMarks uses the reverse column order.
            DrawStripRectangle(2, 1, -SettingsExporter.StripHeightLimit / 2.0F)
            DrawStripRectangle(1, 1, -SettingsExporter.StripHeightLimit / 2.0F)
            DrawStripRectangle(2, 1, SettingsExporter.StripHeightLimit / 2.0F)
            DrawStripRectangle(1, 1, SettingsExporter.StripHeightLimit / 2.0F)
            ' Column 2 gets rotation 180 with True and column 1 gets rotation 0 with False, the
            ' same pair of calls that each single-column "1/0" branch makes on its own.
            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
                AddSignatureMarks(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 2, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
                AddSignatureMarks(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                ' Unlike the "1/0" branch, (1,1) is rotated 90 while (1,2) keeps 270; positions 0
                ' and 2 keep their angles.
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Column-1 counterpart of DrawEdgeMarks2, taking the same parameters and k values; any other k
    ''' draws nothing.
    ''' </summary>
    Public Sub DrawOppositeEdgeMarks(ByVal d As Integer, ByVal e As Integer, ByVal i As Integer, ByVal k As String)
        ' Same lookup and index arithmetic as DrawEdgeMarks2, so both edges get identical indices
        ' for the same d, e, i and current set.
        Dim count_licznik_niepelnych_F_po_rozcięciu As Integer = Form_PasekWykonaj.Licznik_niepelnych_F_po_rozcięciu_D2P(Form_PasekWykonaj.licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet)
        If k = "1/0" Then
            ' Only the column-1 strips are drawn here, at -StripHeightLimit/2 and
            ' +StripHeightLimit/2.
            DrawStripRectangle(1, 1, -SettingsExporter.StripHeightLimit / 2.0F)
            DrawStripRectangle(1, 1, SettingsExporter.StripHeightLimit / 2.0F)
            ' With edge signatures off, a single AddSignatureMarks call is made at (1, 1) with
            ' False and rotation 0, the counterpart of the 180-degree column-2 call in
            ' DrawEdgeMarks2.
            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
                AddSignatureMarks(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            End If
            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                ' Here both position-1 marks are rotated 90, whereas the "1/0" branch for the
                ' column-2 edge turns them 270.
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    ' The position-0 pair keeps 270 in every branch of both subs.
                    DrawSignatureMark(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
            End If
        End If
        ' Both columns again, with column 1 drawn first in each offset pair.
        If k = "0/1" Then
            DrawStripRectangle(1, 1, -SettingsExporter.StripHeightLimit / 2.0F)
            DrawStripRectangle(2, 1, -SettingsExporter.StripHeightLimit / 2.0F)
            DrawStripRectangle(1, 1, SettingsExporter.StripHeightLimit / 2.0F)
            DrawStripRectangle(2, 1, SettingsExporter.StripHeightLimit / 2.0F)
            ' These are the same two calls as the "0/1" branch of DrawEdgeMarks2, issued with
            ' column 1 first.
            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
                AddSignatureMarks(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
                AddSignatureMarks(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 2, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            End If
            ' This mark set matches the "0/1" branch of DrawEdgeMarks2: (1,1) at 90, (1,2) at 270,
            ' position 0 at 270 and position 2 at 90.
            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    ' The RadioSd or RadioSgd position-2 pair closes the branch, as in every other
                    ' layout.
                    DrawSignatureMark(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then
                    DrawSignatureMark(((d - 1) * 2 + 1 - count_licznik_niepelnych_F_po_rozcięciu), (e * 2 + i), 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
                End If
            End If
        End If
    End Sub


End Module
End Namespace
