' Adds a filled strip, sP thick, to ImpositionState.SourcePage when NUD_Sp_i has focus, or when
' NUD_Sl_i has focus and ChB_SpadyRowne_i is checked; otherwise it restores the look of NUD_Sp_i.
' Which edge of the frame gets the strip depends on the sheet side, the text in
' SettingsExporter.PendingAction, and whether EmptyCellText equals DefaultCellText. For Dziurka
' and HotStamping it also depends on the frame's column or row within the plate. Each case builds
' one DynamicPDF Rectangle from the frame origin, rH, rV and the frame size. It rotates that
' rectangle by the frame angle and appends it to the page's elements.
Imports System.Drawing.Printing
Imports System.Security.Permissions
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Printing
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.ReaderWriter
Imports System.IO.Compression
Imports System.Drawing.Drawing2D
Imports SettingsExport
Imports App.Geometry


Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' opis_ramka_Angle must be 0, 90, 180 or 270. Any other value leaves _M as Nothing, so the
    ''' following Angle assignment throws a NullReferenceException. The method returns nothing; its
    ''' only effects are the element added to SourcePage or the control changes in the Else branch.
    ''' </summary>
    Public Sub NarysujSymulacjeSpadPrawy(ByVal strona_arkusza As Integer, ByVal kolumna As Integer, ByVal wiersz As Integer, ByVal opis_ramka_Angle As Integer, ByVal opis_ramka_X As Single, ByVal opis_ramka_Y As Single, ByVal opis_ramka_Width As Single, ByVal opis_ramka_Height As Single, ByVal rH As Single, ByVal rV As Single, ByVal sP As Single)
        ' And binds tighter than Or, so this reads as NUD_Sp_i.Focused Or
        ' (ChB_SpadyRowne_i.Checked And NUD_Sl_i.Focused). Neither operator short-circuits, so all
        ' three properties are read on every call.
        If (Form_Glowna.NUD_Sp_i.Focused Or Form_Glowna.ChB_SpadyRowne_i.Checked And Form_Glowna.NUD_Sl_i.Focused) = True Then


            ' The sheet-side and PendingAction tests below are mutually exclusive, so at most one
            ' block fills _M and at most one rectangle is added per call.
            Dim _M As Rectangle = Nothing

            ' Front side handles the three listed actions. Any combination not matched by one of
            ' the blocks below, such as strona_arkusza 1 with Pudełkowy, adds nothing.
            If strona_arkusza = 0 And (SettingsExporter.PendingAction = "Pudełkowy" Or SettingsExporter.PendingAction = "Otwarty" Or SettingsExporter.PendingAction = "Pełny") Then
                ' When the two cell texts match, the strip is sP wide and opis_ramka_Height tall;
                ' otherwise it is opis_ramka_Width wide and sP tall.
                If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                    ' The strip sits at the far end of the rH span. With opis_ramka_X 100, rH 50
                    ' and sP 3, it runs from x 147 to 150. The 90, 180 and 270 cases apply the
                    ' same offset along Y or in the negative direction, using rV for the vertical
                    ' ones. FrameColor serves as both outline and fill with zero border width.
                    If opis_ramka_Angle = 0 Then _M = New Rectangle((opis_ramka_X + rH - sP), (opis_ramka_Y), sP, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 90 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y + rV - sP), sP, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 180 Then _M = New Rectangle((opis_ramka_X - rH + sP), (opis_ramka_Y), sP, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 270 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y - rV + sP), sP, opis_ramka_Height, FrameColor, FrameColor, 0)
                    ' Rectangle derives from RotatingPageElement in DynamicPDF, so the cast
                    ' exposes Angle. The rotation is set after the position has been chosen for
                    ' that angle.
                    CType(_M, RotatingPageElement).Angle = opis_ramka_Angle
                    ' Elements.Add appends, so calling this again for the same frame adds another
                    ' strip rather than replacing the first.
                    ImpositionState.SourcePage.Elements.Add(_M)
                Else
                    ' For angle 0 the strip lies at Y + rV - sP; for example, Y 200, rV 40 and sP
                    ' 3 give 237 to 240. For 90 and 270 it stays at the frame origin.
                    If opis_ramka_Angle = 0 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y + rV - sP), opis_ramka_Width, sP, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 90 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y), opis_ramka_Width, sP, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 180 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y - rV + sP), opis_ramka_Width, sP, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 270 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y), opis_ramka_Width, sP, FrameColor, FrameColor, 0)
                    CType(_M, RotatingPageElement).Angle = opis_ramka_Angle
                    ImpositionState.SourcePage.Elements.Add(_M)
                End If
            End If

            ' The back side handles only Otwarty and Pełny. In the default-cell case every angle
            ' places the strip at the frame origin, so only the rotation distinguishes them.
            If strona_arkusza = 1 And (SettingsExporter.PendingAction = "Otwarty" Or SettingsExporter.PendingAction = "Pełny") Then

                If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                    If opis_ramka_Angle = 0 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y), sP, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 90 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y), sP, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 180 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y), sP, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 270 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y), sP, opis_ramka_Height, FrameColor, FrameColor, 0)
                    CType(_M, RotatingPageElement).Angle = opis_ramka_Angle
                    ImpositionState.SourcePage.Elements.Add(_M)
                Else
                    If opis_ramka_Angle = 0 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y + rV - sP), opis_ramka_Width, sP, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 90 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y), opis_ramka_Width, sP, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 180 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y - rV + sP), opis_ramka_Width, sP, FrameColor, FrameColor, 0)
                    ' Unlike the front-side 270 case, which stays at the origin, this one starts
                    ' at Y - rV and receives the frame width negated.
                    If opis_ramka_Angle = 270 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y - rV), -opis_ramka_Width, sP, FrameColor, FrameColor, 0)
                    CType(_M, RotatingPageElement).Angle = opis_ramka_Angle
                    ImpositionState.SourcePage.Elements.Add(_M)
                End If

            End If

            ' Dziurka splits the front side by column into two complementary blocks.
            ' Lower-numbered columns get the same far-edge geometry as the first block.
            If strona_arkusza = 0 And SettingsExporter.PendingAction = "Dziurka" Then
                ' The division here is floating-point. PlateColumnsCount 5 gives a threshold of
                ' 3.5, so columns up to 3 take this block and columns 4 and 5 take the next.
                If kolumna < ImpositionState.PlateColumnsCount / 2 + 1 Then
                    If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                        If opis_ramka_Angle = 0 Then _M = New Rectangle((opis_ramka_X + rH - sP), (opis_ramka_Y), sP, opis_ramka_Height, FrameColor, FrameColor, 0)
                        If opis_ramka_Angle = 90 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y + rV - sP), sP, opis_ramka_Height, FrameColor, FrameColor, 0)
                        If opis_ramka_Angle = 180 Then _M = New Rectangle((opis_ramka_X - rH + sP), (opis_ramka_Y), sP, opis_ramka_Height, FrameColor, FrameColor, 0)
                        If opis_ramka_Angle = 270 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y - rV + sP), sP, opis_ramka_Height, FrameColor, FrameColor, 0)
                        CType(_M, RotatingPageElement).Angle = opis_ramka_Angle
                        ImpositionState.SourcePage.Elements.Add(_M)
                    Else
                        If opis_ramka_Angle = 0 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y + rV - sP), opis_ramka_Width, sP, FrameColor, FrameColor, 0)
                        If opis_ramka_Angle = 90 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y), opis_ramka_Width, sP, FrameColor, FrameColor, 0)
                        If opis_ramka_Angle = 180 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y - rV + sP), opis_ramka_Width, sP, FrameColor, FrameColor, 0)
                        If opis_ramka_Angle = 270 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y), opis_ramka_Width, sP, FrameColor, FrameColor, 0)
                        CType(_M, RotatingPageElement).Angle = opis_ramka_Angle
                        ImpositionState.SourcePage.Elements.Add(_M)
                    End If
                End If
            End If

            If strona_arkusza = 0 And SettingsExporter.PendingAction = "Dziurka" Then
                ' The >= test is the exact complement of the one above, so every Dziurka
                ' front-side column lands in exactly one block. The geometry here matches the
                ' back-side block: strips at the origin, plus the negative-width 270 case.
                If kolumna >= ImpositionState.PlateColumnsCount / 2 + 1 Then
                    If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                        If opis_ramka_Angle = 0 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y), sP, opis_ramka_Height, FrameColor, FrameColor, 0)
                        If opis_ramka_Angle = 90 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y), sP, opis_ramka_Height, FrameColor, FrameColor, 0)
                        If opis_ramka_Angle = 180 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y), sP, opis_ramka_Height, FrameColor, FrameColor, 0)
                        If opis_ramka_Angle = 270 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y), sP, opis_ramka_Height, FrameColor, FrameColor, 0)
                        CType(_M, RotatingPageElement).Angle = opis_ramka_Angle
                        ImpositionState.SourcePage.Elements.Add(_M)
                    Else
                        If opis_ramka_Angle = 0 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y + rV - sP), opis_ramka_Width, sP, FrameColor, FrameColor, 0)
                        If opis_ramka_Angle = 90 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y), opis_ramka_Width, sP, FrameColor, FrameColor, 0)
                        If opis_ramka_Angle = 180 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y - rV + sP), opis_ramka_Width, sP, FrameColor, FrameColor, 0)
                        If opis_ramka_Angle = 270 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y - rV), -opis_ramka_Width, sP, FrameColor, FrameColor, 0)
                        CType(_M, RotatingPageElement).Angle = opis_ramka_Angle
                        ImpositionState.SourcePage.Elements.Add(_M)
                    End If

                End If
            End If

            ' HotStamping repeats the two Dziurka blocks with identical rectangles; only the
            ' variable compared against the threshold changes.
            If strona_arkusza = 0 And SettingsExporter.PendingAction = "HotStamping" Then
                ' The HotStamping split is by row against PlateRowCount, not by column. For example,
                ' PlateRowCount 6 gives a threshold of 4.
                If wiersz < ImpositionState.PlateRowCount / 2 + 1 Then
                    If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                        If opis_ramka_Angle = 0 Then _M = New Rectangle((opis_ramka_X + rH - sP), (opis_ramka_Y), sP, opis_ramka_Height, FrameColor, FrameColor, 0)
                        If opis_ramka_Angle = 90 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y + rV - sP), sP, opis_ramka_Height, FrameColor, FrameColor, 0)
                        If opis_ramka_Angle = 180 Then _M = New Rectangle((opis_ramka_X - rH + sP), (opis_ramka_Y), sP, opis_ramka_Height, FrameColor, FrameColor, 0)
                        If opis_ramka_Angle = 270 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y - rV + sP), sP, opis_ramka_Height, FrameColor, FrameColor, 0)
                        CType(_M, RotatingPageElement).Angle = opis_ramka_Angle
                        ImpositionState.SourcePage.Elements.Add(_M)
                    Else
                        If opis_ramka_Angle = 0 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y + rV - sP), opis_ramka_Width, sP, FrameColor, FrameColor, 0)
                        If opis_ramka_Angle = 90 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y), opis_ramka_Width, sP, FrameColor, FrameColor, 0)
                        If opis_ramka_Angle = 180 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y - rV + sP), opis_ramka_Width, sP, FrameColor, FrameColor, 0)
                        If opis_ramka_Angle = 270 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y), opis_ramka_Width, sP, FrameColor, FrameColor, 0)
                        CType(_M, RotatingPageElement).Angle = opis_ramka_Angle
                        ImpositionState.SourcePage.Elements.Add(_M)
                    End If

                End If
            End If

            If strona_arkusza = 0 And SettingsExporter.PendingAction = "HotStamping" Then
                ' Rows from the threshold upward, such as rows 4 to 6 when PlateRowCount is 6, get
                ' the origin-placed strips and the negative-width 270 case.
                If wiersz >= ImpositionState.PlateRowCount / 2 + 1 Then
                    If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                        If opis_ramka_Angle = 0 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y), sP, opis_ramka_Height, FrameColor, FrameColor, 0)
                        If opis_ramka_Angle = 90 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y), sP, opis_ramka_Height, FrameColor, FrameColor, 0)
                        If opis_ramka_Angle = 180 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y), sP, opis_ramka_Height, FrameColor, FrameColor, 0)
                        If opis_ramka_Angle = 270 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y), sP, opis_ramka_Height, FrameColor, FrameColor, 0)
                        CType(_M, RotatingPageElement).Angle = opis_ramka_Angle
                        ImpositionState.SourcePage.Elements.Add(_M)
                    Else
                        If opis_ramka_Angle = 0 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y + rV - sP), opis_ramka_Width, sP, FrameColor, FrameColor, 0)
                        If opis_ramka_Angle = 90 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y), opis_ramka_Width, sP, FrameColor, FrameColor, 0)
                        If opis_ramka_Angle = 180 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y - rV + sP), opis_ramka_Width, sP, FrameColor, FrameColor, 0)
                        If opis_ramka_Angle = 270 Then _M = New Rectangle((opis_ramka_X), (opis_ramka_Y - rV), -opis_ramka_Width, sP, FrameColor, FrameColor, 0)
                        CType(_M, RotatingPageElement).Angle = opis_ramka_Angle
                        ImpositionState.SourcePage.Elements.Add(_M)
                    End If
                End If
            End If
        Else
            ' This branch is reached when neither focus condition holds, and it adds nothing to
            ' SourcePage. NUD_Sp_i takes the background colour of NUD_HNetto_i, and fokusaIP on
            ' Form_Glowna is cleared.
            Form_Glowna.NUD_Sp_i.BackColor = Form_Glowna.NUD_HNetto_i.BackColor
            Form_Glowna.fokusaIP = False
            ' Refresh repaints the control at once, so the restored colour shows without waiting
            ' for the next normal paint.
            Form_Glowna.NUD_Sp_i.Refresh()
        End If
    End Sub

End Class
End Namespace
