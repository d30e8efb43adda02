' Draws one filled strip onto the shared imposition source page for a single cell of the sheet
' layout, but only while Form_Glowna's NUD_Sl_i control has focus; otherwise it restores that
' control's look and returns without drawing. The caller passes the cell frame's position, size
' and rotation along with rH, rV and sL. The strip's placement depends on the sheet side, on the
' pending export action, and, for two of the actions, on the cell's column or row compared with
' half the plate's count. Each matching case builds a DynamicPDF Rectangle, rotates it to the
' frame angle and appends it to ImpositionState.SourcePage.Elements, so repeated calls accumulate
' elements on that page.
Namespace Prinera
    Partial Public Class Form_PasekWykonaj
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' sL is always one side of the drawn rectangle, and rH or rV moves it toward the opposite
        ''' edge of the frame. kolumna and wiersz are read only by the two split actions further
        ''' down. If strona_arkusza is neither 0 nor 1, or PendingAction matches none of the
        ''' looked-up strings, no test passes and nothing is added.
        ''' </summary>
        Public Sub NarysujSymulacjeSpadLewy(strona_arkusza As Integer, kolumna As Integer, wiersz As Integer,
                                            opis_ramka_Angle As Integer, opis_ramka_X As Single, opis_ramka_Y As Single,
                                            opis_ramka_Width As Single, opis_ramka_Height As Single, rH As Single, rV As Single, sL As Single)
            ' All drawing is gated on this focus check; the Else branch at the bottom is the only
            ' path taken when the control is not focused.
            If My.Forms.Form_Glowna.NUD_Sl_i.Focused Then
                ' Each branch below assigns this before setting its Angle. Within the per-angle
                ' branches, opis_ramka_Angle must be 0, 90, 180 or 270, because only those values
                ' assign a rectangle.
                Dim metkaElemt As ceTe.DynamicPDF.PageElements.Rectangle = Nothing
                ' VB's And and Or do not short-circuit, so all three LookupString calls run on
                ' every call, whatever strona_arkusza is. On sheet side 0 these actions place the
                ' strip along the frame's origin edge.
                If strona_arkusza = 0 And (SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(90372) Or SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73024) Or SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73036)) Then
                    ' When EmptyCellText equals DefaultCellText, the strip is sL wide and spans
                    ' the frame height. Otherwise it spans the frame width and is sL tall.
                    If App.Geometry.ImpositionState.EmptyCellText = App.Geometry.ImpositionState.DefaultCellText Then
                        metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X, opis_ramka_Y, sL, opis_ramka_Height,
                                                                                FrameColor, FrameColor, 0)
                        metkaElemt.Angle = opis_ramka_Angle
                        ' The element is appended to the page shared through ImpositionState.
                        ' Nothing here removes earlier elements, so every qualifying call adds one
                        ' more.
                        App.Geometry.ImpositionState.SourcePage.Elements.Add(metkaElemt)
                    Else
                        ' This is the horizontal-strip case. Angles 0 and 180 keep the frame
                        ' origin, while 90 and 270 shift X by rH minus sL in opposite directions.
                        If opis_ramka_Angle = 0 Then
                            metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X, opis_ramka_Y, opis_ramka_Width, sL,
                                                                                    FrameColor, FrameColor, 0)
                        End If
                        If opis_ramka_Angle = 180 Then
                            metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X, opis_ramka_Y, opis_ramka_Width, sL,
                                                                                    FrameColor, FrameColor, 0)
                        End If
                        If opis_ramka_Angle = 90 Then
                            ' With X 100, rH 50 and sL 3, the rectangle starts at x 53, so the
                            ' strip is moved back by the frame's horizontal extent less the strip
                            ' size.
                            metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X - rH + sL, opis_ramka_Y, opis_ramka_Width, sL,
                                                                                    FrameColor, FrameColor, 0)
                        End If
                        If opis_ramka_Angle = 270 Then
                            ' This mirrors the 90 case: with X 100, rH 50 and sL 3, the rectangle
                            ' starts at x 147.
                            metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X + rH - sL, opis_ramka_Y, opis_ramka_Width, sL,
                                                                                    FrameColor, FrameColor, 0)
                        End If
                        ' The rotation is set after the position and size are chosen, so the
                        ' offsets above are given in the coordinates passed to the constructor,
                        ' before rotation.
                        metkaElemt.Angle = opis_ramka_Angle
                        App.Geometry.ImpositionState.SourcePage.Elements.Add(metkaElemt)
                    End If
                End If
                ' Sheet side 1 accepts only two of the three actions tested for side 0. Its
                ' equal-text case puts the strip on the far edge of the frame instead of the
                ' origin edge.
                If strona_arkusza = 1 And (SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73024) Or SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73036)) Then
                    If App.Geometry.ImpositionState.EmptyCellText = App.Geometry.ImpositionState.DefaultCellText Then
                        If opis_ramka_Angle = 0 Then
                            ' With X 100, rH 50 and sL 3, x becomes 147, so the 3-wide strip
                            ' covers 147 to 150 and ends exactly at X plus rH.
                            metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X + rH - sL, opis_ramka_Y,
                                                                                    sL,
                                                                                    opis_ramka_Height, FrameColor, FrameColor, 0)
                        End If
                        ' This mirrors angle 0: X minus rH plus sL gives 53 for the same numbers,
                        ' so the strip sits rH back from the origin.
                        If opis_ramka_Angle = 180 Then
                            metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X - rH + sL, opis_ramka_Y,
                                                                                    sL,
                                                                                    opis_ramka_Height, FrameColor, FrameColor, 0)
                        End If
                        ' For quarter turns, the far-edge shift moves to Y and uses rV. With Y
                        ' 200, rV 80 and sL 3, y becomes 277.
                        If opis_ramka_Angle = 90 Then
                            metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X, opis_ramka_Y + rV - sL,
                                                                                    sL,
                                                                                    opis_ramka_Height, FrameColor, FrameColor, 0)
                        End If
                        ' This mirrors angle 90: Y minus rV plus sL gives 123 for the same
                        ' numbers.
                        If opis_ramka_Angle = 270 Then
                            metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X, opis_ramka_Y - rV + sL,
                                                                                    sL,
                                                                                    opis_ramka_Height, FrameColor, FrameColor, 0)
                        End If
                        metkaElemt.Angle = opis_ramka_Angle
                        App.Geometry.ImpositionState.SourcePage.Elements.Add(metkaElemt)
                    Else
                        ' The horizontal-strip case on side 1 produces the same rectangles as on
                        ' side 0, although here the angles are tested in a different order.
                        If opis_ramka_Angle = 0 Then
                            metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X, opis_ramka_Y, opis_ramka_Width,
                                                                                    sL, FrameColor, FrameColor, 0)
                        End If
                        If opis_ramka_Angle = 90 Then
                            metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X - rH + sL, opis_ramka_Y,
                                                                                    opis_ramka_Width,
                                                                                    sL, FrameColor, FrameColor, 0)
                        End If
                        If opis_ramka_Angle = 180 Then
                            metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X, opis_ramka_Y, opis_ramka_Width,
                                                                                    sL, FrameColor, FrameColor, 0)
                        End If
                        If opis_ramka_Angle = 270 Then
                            metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X + rH - sL, opis_ramka_Y,
                                                                                    opis_ramka_Width,
                                                                                    sL, FrameColor, FrameColor, 0)
                        End If
                        metkaElemt.Angle = opis_ramka_Angle
                        App.Geometry.ImpositionState.SourcePage.Elements.Add(metkaElemt)
                    End If
                End If

                ' This action splits side 0 by column. Columns in the first half get the
                ' origin-edge layout of the first block, and the rest get the far-edge layout of
                ' the side-1 block.
                If strona_arkusza = 0 And SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73060) Then
                    ' The "/" operator gives a fractional result. With PlateColumnsCount 4 the
                    ' threshold is 3, so kolumna 0 to 2 take this branch; with 5 the threshold is
                    ' 3.5, so kolumna 0 to 3 do.
                    If kolumna < App.Geometry.ImpositionState.PlateColumnsCount / 2 + 1 Then
                        ' This branch builds the same rectangles as the side-0 block above, for
                        ' both the vertical and horizontal strip cases.
                        If App.Geometry.ImpositionState.EmptyCellText = App.Geometry.ImpositionState.DefaultCellText Then
                            metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X, opis_ramka_Y, sL, opis_ramka_Height,
                                                                                    FrameColor, FrameColor, 0)
                            metkaElemt.Angle = opis_ramka_Angle
                            App.Geometry.ImpositionState.SourcePage.Elements.Add(metkaElemt)
                        Else
                            If opis_ramka_Angle = 0 Then
                                metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X, opis_ramka_Y, opis_ramka_Width, sL,
                                                                                        FrameColor, FrameColor, 0)
                            End If
                            If opis_ramka_Angle = 180 Then
                                metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X, opis_ramka_Y, opis_ramka_Width, sL,
                                                                                        FrameColor, FrameColor, 0)
                            End If
                            If opis_ramka_Angle = 90 Then
                                metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X - rH + sL, opis_ramka_Y, opis_ramka_Width, sL,
                                                                                        FrameColor, FrameColor, 0)
                            End If
                            If opis_ramka_Angle = 270 Then
                                metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X + rH - sL, opis_ramka_Y, opis_ramka_Width, sL,
                                                                                        FrameColor, FrameColor, 0)
                            End If
                            metkaElemt.Angle = opis_ramka_Angle
                            App.Geometry.ImpositionState.SourcePage.Elements.Add(metkaElemt)
                        End If
                    End If
                    ' This test is the exact complement of the one above, so each column takes
                    ' exactly one of the two branches.
                    If kolumna >= App.Geometry.ImpositionState.PlateColumnsCount / 2 + 1 Then
                        If App.Geometry.ImpositionState.EmptyCellText = App.Geometry.ImpositionState.DefaultCellText Then
                            ' The far-edge offsets here match the side-1 block: rH shifts X for
                            ' angles 0 and 180, and rV shifts Y for 90 and 270.
                            If opis_ramka_Angle = 0 Then
                                metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X + rH - sL, opis_ramka_Y, sL,
                                                                                        opis_ramka_Height, FrameColor, FrameColor, 0)
                            End If
                            If opis_ramka_Angle = 180 Then
                                metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X - rH + sL, opis_ramka_Y, sL,
                                                                                        opis_ramka_Height, FrameColor, FrameColor, 0)
                            End If
                            If opis_ramka_Angle = 90 Then
                                metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X, opis_ramka_Y + rV - sL, sL,
                                                                                        opis_ramka_Height, FrameColor, FrameColor, 0)
                            End If
                            If opis_ramka_Angle = 270 Then
                                metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X, opis_ramka_Y - rV + sL, sL,
                                                                                        opis_ramka_Height, FrameColor, FrameColor, 0)
                            End If
                            metkaElemt.Angle = opis_ramka_Angle
                            App.Geometry.ImpositionState.SourcePage.Elements.Add(metkaElemt)
                        Else
                            ' When the texts differ, the second half of the columns still gets the
                            ' same horizontal strip as the first half.
                            If opis_ramka_Angle = 0 Then
                                metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X, opis_ramka_Y, opis_ramka_Width, sL,
                                                                                        FrameColor, FrameColor, 0)
                            End If
                            If opis_ramka_Angle = 90 Then
                                metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X - rH + sL, opis_ramka_Y, opis_ramka_Width, sL,
                                                                                        FrameColor, FrameColor, 0)
                            End If
                            If opis_ramka_Angle = 180 Then
                                metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X, opis_ramka_Y, opis_ramka_Width, sL,
                                                                                        FrameColor, FrameColor, 0)
                            End If
                            If opis_ramka_Angle = 270 Then
                                metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X + rH - sL, opis_ramka_Y, opis_ramka_Width, sL,
                                                                                        FrameColor, FrameColor, 0)
                            End If
                            metkaElemt.Angle = opis_ramka_Angle
                            App.Geometry.ImpositionState.SourcePage.Elements.Add(metkaElemt)
                        End If
                    End If
                End If

                ' This action splits side 0 by row, using the same pattern as the column split
                ' above.
                If strona_arkusza = 0 And SettingsExport.SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73048) Then
                    ' The row split uses PlateRowCount as its count. With PlateRowCount 3 the
                    ' threshold is 2.5, so wiersz 0 to 2 take this branch.
                    If wiersz < App.Geometry.ImpositionState.PlateRowCount / 2 + 1 Then
                        ' Rows in the first half get the origin-edge vertical strip, whose
                        ' position does not depend on the angle.
                        If App.Geometry.ImpositionState.EmptyCellText = App.Geometry.ImpositionState.DefaultCellText Then
                            metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X, opis_ramka_Y, sL, opis_ramka_Height,
                                                                                    FrameColor, FrameColor, 0)
                            metkaElemt.Angle = opis_ramka_Angle
                            App.Geometry.ImpositionState.SourcePage.Elements.Add(metkaElemt)
                        Else
                            If opis_ramka_Angle = 0 Then
                                metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X, opis_ramka_Y, opis_ramka_Width, sL,
                                                                                        FrameColor, FrameColor, 0)
                            End If
                            If opis_ramka_Angle = 180 Then
                                metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X, opis_ramka_Y, opis_ramka_Width, sL,
                                                                                        FrameColor, FrameColor, 0)
                            End If
                            If opis_ramka_Angle = 90 Then
                                metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X - rH + sL, opis_ramka_Y, opis_ramka_Width, sL,
                                                                                        FrameColor, FrameColor, 0)
                            End If
                            If opis_ramka_Angle = 270 Then
                                metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X + rH - sL, opis_ramka_Y, opis_ramka_Width, sL,
                                                                                        FrameColor, FrameColor, 0)
                            End If
                            metkaElemt.Angle = opis_ramka_Angle
                            App.Geometry.ImpositionState.SourcePage.Elements.Add(metkaElemt)
                        End If
                    End If
                    ' This test is the complement of the row test above. With PlateRowCount 3,
                    ' wiersz 3 and up land here.
                    If wiersz >= App.Geometry.ImpositionState.PlateRowCount / 2 + 1 Then
                        ' Rows in the second half get the far-edge strip. For example, at angle
                        ' 270 with Y 200, rV 80 and sL 3, y becomes 123.
                        If App.Geometry.ImpositionState.EmptyCellText = App.Geometry.ImpositionState.DefaultCellText Then
                            If opis_ramka_Angle = 0 Then
                                metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X + rH - sL, opis_ramka_Y, sL,
                                                                                        opis_ramka_Height, FrameColor, FrameColor, 0)
                            End If
                            If opis_ramka_Angle = 180 Then
                                metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X - rH + sL, opis_ramka_Y, sL,
                                                                                        opis_ramka_Height, FrameColor, FrameColor, 0)
                            End If
                            If opis_ramka_Angle = 90 Then
                                metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X, opis_ramka_Y + rV - sL, sL,
                                                                                        opis_ramka_Height, FrameColor, FrameColor, 0)
                            End If
                            If opis_ramka_Angle = 270 Then
                                metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X, opis_ramka_Y - rV + sL, sL,
                                                                                        opis_ramka_Height, FrameColor, FrameColor, 0)
                            End If
                            metkaElemt.Angle = opis_ramka_Angle
                            App.Geometry.ImpositionState.SourcePage.Elements.Add(metkaElemt)
                        Else
                            ' The horizontal-strip case is identical to the one used for the first
                            ' half of the rows.
                            If opis_ramka_Angle = 0 Then
                                metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X, opis_ramka_Y, opis_ramka_Width,
                                                                                        sL, FrameColor, FrameColor, 0)
                            End If
                            If opis_ramka_Angle = 90 Then
                                metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X - rH + sL, opis_ramka_Y,
                                                                                        opis_ramka_Width,
                                                                                        sL, FrameColor, FrameColor, 0)
                            End If
                            If opis_ramka_Angle = 180 Then
                                metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X, opis_ramka_Y, opis_ramka_Width,
                                                                                        sL, FrameColor, FrameColor, 0)
                            End If
                            If opis_ramka_Angle = 270 Then
                                metkaElemt = New ceTe.DynamicPDF.PageElements.Rectangle(opis_ramka_X + rH - sL, opis_ramka_Y,
                                                                                        opis_ramka_Width,
                                                                                        sL, FrameColor, FrameColor, 0)
                            End If
                            metkaElemt.Angle = opis_ramka_Angle
                            App.Geometry.ImpositionState.SourcePage.Elements.Add(metkaElemt)
                        End If
                    End If
                End If
            Else
                ' When the control is unfocused, NUD_Sl_i takes NUD_HNetto_i's current background
                ' colour and no rectangle is drawn.
                My.Forms.Form_Glowna.NUD_Sl_i.BackColor = My.Forms.Form_Glowna.NUD_HNetto_i.BackColor
                ' This clears the fokusaIL field on Form_Glowna, which is the only form state this
                ' method changes.
                My.Forms.Form_Glowna.fokusaIL = False
                ' Refresh repaints the control immediately, so the restored colour shows without
                ' waiting for the next paint.
                My.Forms.Form_Glowna.NUD_Sl_i.Refresh()
                ' Nothing follows the If block, so this Return only ends the unfocused path early.
                Return
            End If
        End Sub

    End Class

End Namespace
