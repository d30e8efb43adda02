' Draws strip, glue and signature marks for one piece or cell of the layout. Options come from the
' Znaczniki_Sygnatura form and sizes from SettingsExporter. Each routine first draws its strips or
' glue strips at minus and plus half a setting, then branches on sb_SygnaturaNaKrawedzi. When it
' is False, a fixed pair or a single mark is placed; when True, the RadioSg, RadioSd and RadioSgd
' buttons pick which mark positions are drawn, and RadioSgd enables both sets. The routines keep
' no state of their own and read the forms on every call.
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms
Imports SettingsExport

Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

    ''' <summary>
    ''' Places marks for one piece. d picks a pair of columns, (d-1)*2+2 and (d-1)*2+1, each reduced
    ''' by the count read below, and e and i pick the row e*2+i. For d=3, e=2, i=1 and a count of 1,
    ''' the pair is columns 5 and 4 on row 5.
    ''' </summary>
    Sub DrawPieceEdgeMarks(ByVal d As Integer, ByVal e As Integer, ByVal i As Integer)
        ' The count is indexed by the form's current-set counter. Both column formulas subtract
        ' it, so a value above (d-1)*2+1 gives column indexes of zero or less.
        Dim max_F_bez_taśmy = (Form_PasekWykonaj.Licznik_niepelnych_F_po_rozcięciu_D2P(Form_PasekWykonaj.licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet))
        ' Four strip rectangles, for first arguments 2 and 1 at minus and plus half of
        ' StripHeightLimit. They are drawn before the mode test, so they appear in every mode.
        DrawStripRectangle(2, 1, -SettingsExporter.StripHeightLimit / 2)
        DrawStripRectangle(1, 1, -SettingsExporter.StripHeightLimit / 2)
        DrawStripRectangle(2, 1, SettingsExporter.StripHeightLimit / 2)
        DrawStripRectangle(1, 1, SettingsExporter.StripHeightLimit / 2)

        ' Edge mode off: one unrotated mark on each column of the pair, both on the same row, with
        ' the odd column's mark flagged True.
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then
            AddSignatureMarks((d - 1) * 2 + 2 - max_F_bez_taśmy, e * 2 + i, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            AddSignatureMarks((d - 1) * 2 + 1 - max_F_bez_taśmy, e * 2 + i, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
        End If
        ' Edge mode on: up to eight marks in four pairs. RadioSg gates those rotated 90 on the
        ' even column and 270 on the odd one, with no offset. RadioSd gates the opposite
        ' rotations, shifted by half XPosition. RadioSgd passes both tests, and with none of the
        ' three checked only the strips are drawn.
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
            If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(((d - 1) * 2 + 2 - max_F_bez_taśmy), (e * 2 + i), 2 * 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(((d - 1) * 2 + 2 - max_F_bez_taśmy), (e * 2 + i), 1 * 1, 1, False, Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2, 0, 270)

            ' The same two marks as above, repeated with fourth argument 2 and the flag True.
            If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(((d - 1) * 2 + 2 - max_F_bez_taśmy), (e * 2 + i), 2 * 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(((d - 1) * 2 + 2 - max_F_bez_taśmy), (e * 2 + i), 1 * 1, 2, True, Znaczniki_Sygnatura.SignatureSource, SettingsExporter.XPosition / 2, 0, 270)

            ' Odd column: the RadioSd mark is shifted by minus half XPosition, mirroring the plus
            ' half used on the even column, and the RadioSg mark takes third argument 0.
            If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(((d - 1) * 2 + 1 - max_F_bez_taśmy), (e * 2 + i), 1 * 1, 1, False, Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2, 0, 90)
            If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(((d - 1) * 2 + 1 - max_F_bez_taśmy), (e * 2 + i), 0 * 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)

            ' Repeats the odd-column pair with fourth argument 2 and the flag True.
            If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(((d - 1) * 2 + 1 - max_F_bez_taśmy), (e * 2 + i), 1 * 1, 2, True, Znaczniki_Sygnatura.SignatureSource, -SettingsExporter.XPosition / 2, 0, 90)
            If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then DrawSignatureMark(((d - 1) * 2 + 1 - max_F_bez_taśmy), (e * 2 + i), 0 * 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
        End If

    End Sub

    ''' <summary>
    ''' Marks for a cell at column d, row e. Glue strips use second argument 1 at minus and plus
    ''' half XPosition, then the signature marks follow.
    ''' </summary>
    Sub DrawCellMarks(ByVal d As Integer, ByVal e As Integer)
        DrawGlueStrip(1, 1, -SettingsExporter.XPosition / 2)
        DrawGlueStrip(1, 1, SettingsExporter.XPosition / 2)

        ' Edge mode off: a single mark with fourth argument 1, flagged True and rotated 270.
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then DrawSignatureMark(d, e, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
            ' Edge mode on: RadioSg gates the fourth-argument-1 pair at rotation 0. RadioSd gates
            ' the four marks with fourth argument 2, rotated 180, and fourth argument 0,
            ' unrotated. With RadioSgd all six are added.
            If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 2, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 2, 0, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
        End If
    End Sub
    ''' <summary>
    ''' Follows DrawCellMarks, except that glue strips use second argument 2 and the single edge-off
    ''' mark uses fourth argument 2, flag False and rotation 90.
    ''' </summary>
    Sub DrawLowerCellMarks(ByVal d As Integer, ByVal e As Integer)
        DrawGlueStrip(1, 2, -SettingsExporter.XPosition / 2)
        DrawGlueStrip(1, 2, SettingsExporter.XPosition / 2)

        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then DrawSignatureMark(d, e, 1, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
            ' Unlike DrawCellMarks, the RadioSg pair is rotated 180. The four RadioSd marks below
            ' match DrawCellMarks.
            If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 2, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 2, 0, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
        End If
    End Sub
    ''' <summary>
    ''' Like DrawLowerCellMarks, but the edge-off mark is flagged True and rotated 270, and the
    ''' radio roles are swapped.
    ''' </summary>
    Sub DrawUpperCellMarks(ByVal d As Integer, ByVal e As Integer)
        DrawGlueStrip(1, 2, -SettingsExporter.XPosition / 2)
        DrawGlueStrip(1, 2, SettingsExporter.XPosition / 2)

        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then DrawSignatureMark(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
        ' RadioSd now gates the fourth-argument-1 pair and RadioSg the other four. With RadioSgd
        ' checked every test passes, so this routine and DrawLowerCellMarks add the same six marks
        ' and differ only when RadioSg or RadioSd is checked alone.
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
            If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 2, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 2, 0, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
        End If
    End Sub
    ''' <summary>
    ''' Glue strips use second argument 1, as in DrawCellMarks. The single edge-off mark uses flag
    ''' False and rotation 90.
    ''' </summary>
    Sub DrawCenterCellMarks(ByVal d As Integer, ByVal e As Integer)
        DrawGlueStrip(1, 1, -SettingsExporter.XPosition / 2)
        DrawGlueStrip(1, 1, SettingsExporter.XPosition / 2)

        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then DrawSignatureMark(d, e, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
        If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
            ' RadioSd gates the unrotated fourth-argument-1 pair and RadioSg the other four, the
            ' reverse of DrawCellMarks. Under RadioSgd both routines therefore add the same six
            ' marks.
            If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 1, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 2, 2, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 1, 0, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then AddSignatureMarks(d, e, 2, 0, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
        End If
    End Sub

End Module
End Namespace
