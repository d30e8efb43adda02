' Adds one solid rectangle, sD thick, to ImpositionState.SourcePage beside a placed frame, but
' only while NUD_Sd_i has focus, or NUD_Sl_i has focus with ChB_SpadyRowne_i ticked. The strip's
' origin and size come from the frame's X, Y, Width, Height and Angle, offset by rH, rV and sD.
' Which offsets apply depends on the sheet side, the pending export action and, for two of the
' actions, whether the frame's column or row lies in the first or second half of the plate. When
' neither focus condition holds, nothing is drawn and the NUD_Sd_i highlight is reset instead.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' strona_arkusza is 0 or 1; any other side matches no block and adds nothing. rH and rV are
    ''' horizontal and vertical extents used to push the strip to the far edge of the frame, and sD
    ''' is the strip's thickness. kolumna and wiersz only matter for the half-split actions.
    ''' </summary>
    Public Sub NarysujSymulacjeSpadDolny(strona_arkusza As Integer, kolumna As Integer, wiersz As Integer, opis_ramka_Angle As Integer, opis_ramka_X As Single, opis_ramka_Y As Single, opis_ramka_Width As Single, opis_ramka_Height As Single, rH As Single, rV As Single, sD As Single)

        ' Focused is true only while a control holds input focus, so the preview exists only while
        ' one of these inputs is being edited. VB's And/Or evaluate both operands, so every
        ' Focused and Checked read runs each time.
        If (Form_Glowna.NUD_Sd_i.Focused = True Or (Form_Glowna.ChB_SpadyRowne_i.Checked = True And Form_Glowna.NUD_Sl_i.Focused = True)) Then

            ' Each block below assigns a fresh rectangle for its matching angle before using it;
            ' this variable carries no state between blocks.
            Dim RectSpadDolny As Rectangle = Nothing
            ' Because And does not short-circuit, all three LookupString calls run even when
            ' strona_arkusza is 1.
            If strona_arkusza = 0 And (SettingsExporter.PendingAction = StringTable.StringTable.LookupString(90372) Or SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73024) Or SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73036)) Then
                ' The text comparison chooses the strip's orientation: equal texts give a strip
                ' opis_ramka_Width long and sD tall, otherwise sD wide and opis_ramka_Height tall.
                If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                    ' The strip sits at the bottom of an rV-tall band that starts at Y. With
                    ' Y=100, rV=50 and sD=3 it starts at y=147 and ends at 150.
                    If opis_ramka_Angle = 0 Then RectSpadDolny = New Rectangle(opis_ramka_X, opis_ramka_Y + rV - sD, opis_ramka_Width, sD, FrameColor, FrameColor, 0)
                    ' At 90 degrees the band runs along X, so rH replaces rV and the sign flips.
                    ' With X=200, rH=80 and sD=3 the strip's x is 123.
                    If opis_ramka_Angle = 90 Then RectSpadDolny = New Rectangle(opis_ramka_X - rH + sD, opis_ramka_Y, opis_ramka_Width, sD, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 180 Then RectSpadDolny = New Rectangle(opis_ramka_X, opis_ramka_Y - rV + sD, opis_ramka_Width, sD, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 270 Then RectSpadDolny = New Rectangle(opis_ramka_X + rH - sD, opis_ramka_Y, opis_ramka_Width, sD, FrameColor, FrameColor, 0)

                    ' Only 0, 90, 180 and 270 assign a rectangle, so callers must pass one of
                    ' these; any other angle leaves RectSpadDolny as Nothing at this point.
                    ' Setting Angle rotates the strip with the frame, which is why the offsets
                    ' above differ per angle.
                    RectSpadDolny.Angle = opis_ramka_Angle
                    ' Adding to Elements places the strip on the shared source page, and it stays
                    ' there for that page's output.
                    ImpositionState.SourcePage.Elements.Add(RectSpadDolny)

                Else
                    ' For side 0 the vertical strip hugs the frame's left edge at X, with no rH
                    ' offset.
                    If opis_ramka_Angle = 0 Then RectSpadDolny = New Rectangle(opis_ramka_X, opis_ramka_Y, sD, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 90 Then RectSpadDolny = New Rectangle(opis_ramka_X, opis_ramka_Y + rV - sD, sD, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 180 Then RectSpadDolny = New Rectangle(opis_ramka_X, opis_ramka_Y, sD, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 270 Then RectSpadDolny = New Rectangle(opis_ramka_X, opis_ramka_Y - rV + sD, sD, opis_ramka_Height, FrameColor, FrameColor, 0)

                    RectSpadDolny.Angle = opis_ramka_Angle
                    ImpositionState.SourcePage.Elements.Add(RectSpadDolny)
                End If
            End If
            ' Only two of the three side-0 actions are checked here, so action 90372 draws nothing
            ' on side 1.
            If strona_arkusza = 1 And (SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73024) Or SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73036)) Then
                If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                    If opis_ramka_Angle = 0 Then RectSpadDolny = New Rectangle(opis_ramka_X, opis_ramka_Y + rV - sD, opis_ramka_Width, sD, FrameColor, FrameColor, 0)
                    ' Unlike side 0, width and height are swapped to sD by opis_ramka_Width, and x
                    ' is X minus rH without adding sD back.
                    If opis_ramka_Angle = 90 Then RectSpadDolny = New Rectangle(opis_ramka_X - rH, opis_ramka_Y, sD, opis_ramka_Width, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 180 Then RectSpadDolny = New Rectangle(opis_ramka_X, opis_ramka_Y - rV + sD, opis_ramka_Width, sD, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 270 Then RectSpadDolny = New Rectangle(opis_ramka_X + rH - sD, opis_ramka_Y - rV, sD, opis_ramka_Width, FrameColor, FrameColor, 0)

                    RectSpadDolny.Angle = opis_ramka_Angle
                    ImpositionState.SourcePage.Elements.Add(RectSpadDolny)
                Else
                    ' Side 1 mirrors side 0 to the far edge. With X=20, rH=80 and sD=3 the strip
                    ' spans x 97 to 100, not 20 to 23.
                    If opis_ramka_Angle = 0 Then RectSpadDolny = New Rectangle(opis_ramka_X + rH - sD, opis_ramka_Y, sD, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 90 Then RectSpadDolny = New Rectangle(opis_ramka_X - rH, opis_ramka_Y, opis_ramka_Width, sD, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 180 Then RectSpadDolny = New Rectangle(opis_ramka_X - rH, opis_ramka_Y - rV, sD, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 270 Then RectSpadDolny = New Rectangle(opis_ramka_X, opis_ramka_Y - sD, opis_ramka_Height, sD, FrameColor, FrameColor, 0)

                    RectSpadDolny.Angle = opis_ramka_Angle
                    ImpositionState.SourcePage.Elements.Add(RectSpadDolny)
                End If
            End If
            ' VB's / gives a floating result, so the split point is not rounded. With
            ' PlateColumnsCount=5 the bound is 3.5: kolumna values up to 3 land here and 4 or more
            ' go to the next block. With 4 columns the bound is exactly 3.
            If strona_arkusza = 0 And SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73060) And kolumna < (ImpositionState.PlateColumnsCount / 2 + 1) Then
                If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                    ' These offsets match the side-0 block, so first-half columns are drawn as if
                    ' on side 0.
                    If opis_ramka_Angle = 0 Then RectSpadDolny = New Rectangle(opis_ramka_X, opis_ramka_Y + rV - sD, opis_ramka_Width, sD, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 90 Then RectSpadDolny = New Rectangle(opis_ramka_X - rH + sD, opis_ramka_Y, opis_ramka_Width, sD, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 180 Then RectSpadDolny = New Rectangle(opis_ramka_X, opis_ramka_Y - rV + sD, opis_ramka_Width, sD, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 270 Then RectSpadDolny = New Rectangle(opis_ramka_X + rH - sD, opis_ramka_Y, opis_ramka_Width, sD, FrameColor, FrameColor, 0)

                    RectSpadDolny.Angle = opis_ramka_Angle
                    ImpositionState.SourcePage.Elements.Add(RectSpadDolny)
                Else
                    If opis_ramka_Angle = 0 Then RectSpadDolny = New Rectangle(opis_ramka_X, opis_ramka_Y, sD, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 90 Then RectSpadDolny = New Rectangle(opis_ramka_X, opis_ramka_Y + rV - sD, sD, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 180 Then RectSpadDolny = New Rectangle(opis_ramka_X, opis_ramka_Y, sD, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 270 Then RectSpadDolny = New Rectangle(opis_ramka_X, opis_ramka_Y - rV + sD, sD, opis_ramka_Height, FrameColor, FrameColor, 0)

                    RectSpadDolny.Angle = opis_ramka_Angle
                    ImpositionState.SourcePage.Elements.Add(RectSpadDolny)
                End If
            End If
            ' Second-half columns reuse the strona_arkusza = 1 offsets in both branches.
            If strona_arkusza = 0 And SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73060) And kolumna >= (ImpositionState.PlateColumnsCount / 2 + 1) Then
                If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                    If opis_ramka_Angle = 0 Then RectSpadDolny = New Rectangle(opis_ramka_X, opis_ramka_Y + rV - sD, opis_ramka_Width, sD, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 90 Then RectSpadDolny = New Rectangle(opis_ramka_X - rH, opis_ramka_Y, sD, opis_ramka_Width, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 180 Then RectSpadDolny = New Rectangle(opis_ramka_X, opis_ramka_Y - rV + sD, opis_ramka_Width, sD, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 270 Then RectSpadDolny = New Rectangle(opis_ramka_X + rH - sD, opis_ramka_Y - rV, sD, opis_ramka_Width, FrameColor, FrameColor, 0)


                    RectSpadDolny.Angle = opis_ramka_Angle
                    ImpositionState.SourcePage.Elements.Add(RectSpadDolny)
                Else
                    If opis_ramka_Angle = 0 Then RectSpadDolny = New Rectangle(opis_ramka_X + rH - sD, opis_ramka_Y, sD, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 90 Then RectSpadDolny = New Rectangle(opis_ramka_X - rH, opis_ramka_Y, opis_ramka_Width, sD, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 180 Then RectSpadDolny = New Rectangle(opis_ramka_X - rH, opis_ramka_Y - rV, sD, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 270 Then RectSpadDolny = New Rectangle(opis_ramka_X, opis_ramka_Y - sD, opis_ramka_Height, sD, FrameColor, FrameColor, 0)

                    RectSpadDolny.Angle = opis_ramka_Angle
                    ImpositionState.SourcePage.Elements.Add(RectSpadDolny)
                End If
            End If
            ' This uses the same half-split rule as the column split above, but counts wiersz
            ' against PlateRowCount. The first half gets the same offsets as the side 0 block.
            If strona_arkusza = 0 And SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73048) And wiersz < (ImpositionState.PlateRowCount / 2 + 1) Then
                ' As with columns, the bound uses floating division: PlateRowCount=6 gives 4, so
                ' wiersz values below 4 take side-0 offsets.
                If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                    If opis_ramka_Angle = 0 Then RectSpadDolny = New Rectangle(opis_ramka_X, opis_ramka_Y + rV - sD, opis_ramka_Width, sD, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 90 Then RectSpadDolny = New Rectangle(opis_ramka_X - rH + sD, opis_ramka_Y, opis_ramka_Width, sD, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 180 Then RectSpadDolny = New Rectangle(opis_ramka_X, opis_ramka_Y - rV + sD, opis_ramka_Width, sD, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 270 Then RectSpadDolny = New Rectangle(opis_ramka_X + rH - sD, opis_ramka_Y, opis_ramka_Width, sD, FrameColor, FrameColor, 0)

                    RectSpadDolny.Angle = opis_ramka_Angle
                    ImpositionState.SourcePage.Elements.Add(RectSpadDolny)
                Else
                    If opis_ramka_Angle = 0 Then RectSpadDolny = New Rectangle(opis_ramka_X, opis_ramka_Y, sD, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 90 Then RectSpadDolny = New Rectangle(opis_ramka_X, opis_ramka_Y + rV - sD, sD, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 180 Then RectSpadDolny = New Rectangle(opis_ramka_X, opis_ramka_Y, sD, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 270 Then RectSpadDolny = New Rectangle(opis_ramka_X, opis_ramka_Y - rV + sD, sD, opis_ramka_Height, FrameColor, FrameColor, 0)

                    RectSpadDolny.Angle = opis_ramka_Angle
                    ImpositionState.SourcePage.Elements.Add(RectSpadDolny)
                End If
            End If
            ' Second-half rows reuse the side-1 offsets, mirroring rows the same way the column
            ' split does.
            If strona_arkusza = 0 And SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73048) And wiersz >= (ImpositionState.PlateRowCount / 2 + 1) Then
                If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                    If opis_ramka_Angle = 0 Then RectSpadDolny = New Rectangle(opis_ramka_X, opis_ramka_Y + rV - sD, opis_ramka_Width, sD, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 90 Then RectSpadDolny = New Rectangle(opis_ramka_X - rH, opis_ramka_Y, sD, opis_ramka_Width, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 180 Then RectSpadDolny = New Rectangle(opis_ramka_X, opis_ramka_Y - rV + sD, opis_ramka_Width, sD, FrameColor, FrameColor, 0)
                    ' This is the only horizontal-strip case on the mirrored side whose origin
                    ' moves on both axes: X plus rH minus sD, and Y minus rV.
                    If opis_ramka_Angle = 270 Then RectSpadDolny = New Rectangle(opis_ramka_X + rH - sD, opis_ramka_Y - rV, sD, opis_ramka_Width, FrameColor, FrameColor, 0)


                    RectSpadDolny.Angle = opis_ramka_Angle
                    ImpositionState.SourcePage.Elements.Add(RectSpadDolny)
                Else
                    If opis_ramka_Angle = 0 Then RectSpadDolny = New Rectangle(opis_ramka_X + rH - sD, opis_ramka_Y, sD, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 90 Then RectSpadDolny = New Rectangle(opis_ramka_X - rH, opis_ramka_Y, opis_ramka_Width, sD, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 180 Then RectSpadDolny = New Rectangle(opis_ramka_X - rH, opis_ramka_Y - rV, sD, opis_ramka_Height, FrameColor, FrameColor, 0)
                    ' At 270 the vertical strip's dimensions are swapped to Height by sD and it
                    ' sits sD above Y, matching the second-half column and side-1 cases.
                    If opis_ramka_Angle = 270 Then RectSpadDolny = New Rectangle(opis_ramka_X, opis_ramka_Y - sD, opis_ramka_Height, sD, FrameColor, FrameColor, 0)

                    RectSpadDolny.Angle = opis_ramka_Angle
                    ImpositionState.SourcePage.Elements.Add(RectSpadDolny)
                End If
            End If
        Else
            ' Reached whenever neither focus condition holds. It copies NUD_HNetto_i's colour so
            ' NUD_Sd_i loses any highlight, and clears fokusaID.
            Form_Glowna.NUD_Sd_i.BackColor = Form_Glowna.NUD_HNetto_i.BackColor
            Form_Glowna.fokusaID = False
            ' Refresh repaints the control at once, so the restored colour shows without waiting
            ' for the next paint cycle.
            Form_Glowna.NUD_Sd_i.Refresh()
        End If

    End Sub
End Class
End Namespace
