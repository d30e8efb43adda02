' Draws one solid FrameColor rectangle, sized by sG, on ImpositionState.SourcePage for a single
' cell, so that editing the bleed inputs shows up in the page preview. The caller passes the sheet
' side, the cell's column and row, the cell frame's angle and bounds, and the lengths rH, rV and
' sG. The side and SettingsExporter.PendingAction decide the placement. PendingAction is compared
' against StringTable lookups, and two of those actions also split the plate into column or row
' halves. If neither bleed field has focus, nothing is drawn and the NUD_Sg_i input is restyled
' instead.
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements.Table
Imports ceTe.DynamicPDF.PageElements.Table.PageBreakLabels
Imports O2S.Components.PDFRender4NET
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports DevComponents.DotNetBar.SuperGrid
Imports System.Drawing.Imaging
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports PrineraLicenseService
Imports App.Geometry
Imports SettingsExport
Imports StringTable

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing is returned. A call either appends one rectangle to SourcePage.Elements for each
    ''' block below whose condition matches, or updates the NUD_Sg_i control state. sG is always the
    ''' strip thickness, and rH and rV are the spans used to offset it to the far edge.
    ''' </summary>
    Public Sub NarysujSymulacjeSpadGorny(ByVal strona_arkusza As Int32, ByVal kolumna As Int32, ByVal wiersz As Int32, ByVal opis_ramka_Angle As Int32, ByVal opis_ramka_X As Single, ByVal opis_ramka_Y As Single, ByVal opis_ramka_Width As Single, ByVal opis_ramka_Height As Single, ByVal rH As Single, ByVal rV As Single, ByVal sG As Single)

        ''''PDF
        If Form_Glowna.NUD_Sg_i.Focused = True Or (Form_Glowna.ChB_SpadyRowne_i.Checked = True And Form_Glowna.NUD_Sl_i.Focused = True) Then

            ' Drawing happens only while NUD_Sg_i has focus, or while NUD_Sl_i has focus with
            ' ChB_SpadyRowne_i checked, so editing either field previews here. This variable
            ' starts as Nothing and is reused by every block below.
            Dim ramka_opisowa As Rectangle = Nothing

            ' Side 0 accepts three pending actions. The side 1 block further down accepts only two
            ' of them.
            If strona_arkusza = 0 And (SettingsExporter.PendingAction = StringTable.LookupString(90372) Or SettingsExporter.PendingAction = StringTable.LookupString(73024) Or SettingsExporter.PendingAction = StringTable.LookupString(73036)) Then

                ' When EmptyCellText equals DefaultCellText, the strip is horizontal: it spans the
                ' frame width, is sG tall and starts at the frame origin. Otherwise it is a
                ' vertical strip, sG wide and as tall as the frame, placed according to the angle.
                If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                    ramka_opisowa = New Rectangle(opis_ramka_X, opis_ramka_Y, opis_ramka_Width, sG, FrameColor, FrameColor, 0)
                    ramka_opisowa.Angle = opis_ramka_Angle
                    ImpositionState.SourcePage.Elements.Add(ramka_opisowa)
                Else
                    ' Example: with X = 100, rH = 210 and sG = 3, the strip starts at 307 and
                    ' covers the last sG of an rH-wide span. At 180 the offset is subtracted
                    ' instead, giving 100 - 210 + 3 = -107. At 90 and 270 the strip keeps the
                    ' frame origin.
                    If opis_ramka_Angle = 0 Then ramka_opisowa = New Rectangle(opis_ramka_X + rH - sG, opis_ramka_Y, sG, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 90 Then ramka_opisowa = New Rectangle(opis_ramka_X, opis_ramka_Y, sG, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 180 Then ramka_opisowa = New Rectangle(opis_ramka_X - rH + sG, opis_ramka_Y, sG, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 270 Then ramka_opisowa = New Rectangle(opis_ramka_X, opis_ramka_Y, sG, opis_ramka_Height, FrameColor, FrameColor, 0)
                    ' In this branch only the angles 0, 90, 180 and 270 assign a rectangle. The
                    ' frame angle is then applied to the rectangle that was built, so the strip
                    ' rotates with the cell.
                    ramka_opisowa.Angle = opis_ramka_Angle
                    ImpositionState.SourcePage.Elements.Add(ramka_opisowa)
                End If

            End If

            ' Side 1 mirrors the side 0 placement. It shifts along Y by rV at 90 and 270, while 0
            ' and 180 keep the origin.
            If strona_arkusza = 1 And (SettingsExporter.PendingAction = StringTable.LookupString(73024) Or SettingsExporter.PendingAction = StringTable.LookupString(73036)) Then

                If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                    ramka_opisowa = New Rectangle(opis_ramka_X, opis_ramka_Y, opis_ramka_Width, sG, FrameColor, FrameColor, 0)
                    ramka_opisowa.Angle = opis_ramka_Angle
                    ImpositionState.SourcePage.Elements.Add(ramka_opisowa)
                Else
                    If opis_ramka_Angle = 0 Then ramka_opisowa = New Rectangle(opis_ramka_X, opis_ramka_Y, sG, opis_ramka_Height, FrameColor, FrameColor, 0)
                    ' Example: with Y = 50, rV = 297 and sG = 3, the strip sits at 50 + 297 - 3 =
                    ' 344. For 270 it sits at 50 - 297 + 3 = -244.
                    If opis_ramka_Angle = 90 Then ramka_opisowa = New Rectangle(opis_ramka_X, opis_ramka_Y + rV - sG, sG, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 180 Then ramka_opisowa = New Rectangle(opis_ramka_X, opis_ramka_Y, sG, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 270 Then ramka_opisowa = New Rectangle(opis_ramka_X, opis_ramka_Y - rV + sG, sG, opis_ramka_Height, FrameColor, FrameColor, 0)
                    ramka_opisowa.Angle = opis_ramka_Angle
                    ImpositionState.SourcePage.Elements.Add(ramka_opisowa)
                End If

            End If

            ' The / operator divides in floating point. With 4 plate columns the threshold is 3,
            ' so column 2 takes the side 0 placement and column 3 does not. With 5 columns the
            ' threshold is 3.5, so column 3 still falls in this half.
            If strona_arkusza = 0 And SettingsExporter.PendingAction = StringTable.LookupString(73060) And kolumna < ImpositionState.PlateColumnsCount / 2 + 1 Then

                If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                    ramka_opisowa = New Rectangle(opis_ramka_X, opis_ramka_Y, opis_ramka_Width, sG, FrameColor, FrameColor, 0)
                    ramka_opisowa.Angle = opis_ramka_Angle
                    ImpositionState.SourcePage.Elements.Add(ramka_opisowa)
                Else

                    ' These offsets repeat the side 0 rH shifts, so cells before the column
                    ' threshold behave as if on the front side.
                    If opis_ramka_Angle = 0 Then ramka_opisowa = New Rectangle(opis_ramka_X + rH - sG, opis_ramka_Y, sG, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 90 Then ramka_opisowa = New Rectangle(opis_ramka_X, opis_ramka_Y, sG, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 180 Then ramka_opisowa = New Rectangle(opis_ramka_X - rH + sG, opis_ramka_Y, sG, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 270 Then ramka_opisowa = New Rectangle(opis_ramka_X, opis_ramka_Y, sG, opis_ramka_Height, FrameColor, FrameColor, 0)
                    ramka_opisowa.Angle = opis_ramka_Angle
                    ImpositionState.SourcePage.Elements.Add(ramka_opisowa)
                End If

            End If


            ' This is the complement of the column test above. Columns at or past the threshold
            ' take the side 1 placement, which shifts along Y by rV.
            If strona_arkusza = 0 And SettingsExporter.PendingAction = StringTable.LookupString(73060) And kolumna >= ImpositionState.PlateColumnsCount / 2 + 1 Then

                If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                    ramka_opisowa = New Rectangle(opis_ramka_X, opis_ramka_Y, opis_ramka_Width, sG, FrameColor, FrameColor, 0)
                    ramka_opisowa.Angle = opis_ramka_Angle
                    ImpositionState.SourcePage.Elements.Add(ramka_opisowa)
                Else
                    ' At 0 and 180 the strip stays at the origin. Only 90 and 270 move it by rV -
                    ' sG.
                    If opis_ramka_Angle = 0 Then ramka_opisowa = New Rectangle(opis_ramka_X, opis_ramka_Y, sG, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 90 Then ramka_opisowa = New Rectangle(opis_ramka_X, opis_ramka_Y + rV - sG, sG, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 180 Then ramka_opisowa = New Rectangle(opis_ramka_X, opis_ramka_Y, sG, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 270 Then ramka_opisowa = New Rectangle(opis_ramka_X, opis_ramka_Y - rV + sG, sG, opis_ramka_Height, FrameColor, FrameColor, 0)
                    ramka_opisowa.Angle = opis_ramka_Angle
                    ImpositionState.SourcePage.Elements.Add(ramka_opisowa)
                End If

            End If

            ' Rows are split against PlateRowCount with the same half-plus-one rule as columns. Rows
            ' in the upper half mirror like side 1.
            If strona_arkusza = 0 And SettingsExporter.PendingAction = StringTable.LookupString(73048) And wiersz < ImpositionState.PlateRowCount / 2 + 1 Then

                ' The horizontal full-width strip here is identical to every other block, so only
                ' the vertical case depends on the row half.
                If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                    ramka_opisowa = New Rectangle(opis_ramka_X, opis_ramka_Y, opis_ramka_Width, sG, FrameColor, FrameColor, 0)
                    ramka_opisowa.Angle = opis_ramka_Angle
                    ImpositionState.SourcePage.Elements.Add(ramka_opisowa)
                Else
                    ' Rows below the threshold reuse the rH shifts of side 0. For example, with 6
                    ' rows the threshold is 4, so row 3 lands here.
                    If opis_ramka_Angle = 0 Then ramka_opisowa = New Rectangle(opis_ramka_X + rH - sG, opis_ramka_Y, sG, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 90 Then ramka_opisowa = New Rectangle(opis_ramka_X, opis_ramka_Y, sG, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 180 Then ramka_opisowa = New Rectangle(opis_ramka_X - rH + sG, opis_ramka_Y, sG, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 270 Then ramka_opisowa = New Rectangle(opis_ramka_X, opis_ramka_Y, sG, opis_ramka_Height, FrameColor, FrameColor, 0)
                    ramka_opisowa.Angle = opis_ramka_Angle
                    ImpositionState.SourcePage.Elements.Add(ramka_opisowa)
                End If

            End If

            ' Rows at or past the row threshold take the rV shifts of side 1. With 6 rows, row 4
            ' lands here.
            If strona_arkusza = 0 And SettingsExporter.PendingAction = StringTable.LookupString(73048) And wiersz >= ImpositionState.PlateRowCount / 2 + 1 Then

                If ImpositionState.EmptyCellText = ImpositionState.DefaultCellText Then
                    ramka_opisowa = New Rectangle(opis_ramka_X, opis_ramka_Y, opis_ramka_Width, sG, FrameColor, FrameColor, 0)
                    ramka_opisowa.Angle = opis_ramka_Angle
                    ImpositionState.SourcePage.Elements.Add(ramka_opisowa)
                Else

                    ' The Y offsets match those of the side 1 and upper-column blocks, so the
                    ' strip ends up on the opposite edge from the one used in the lower half.
                    If opis_ramka_Angle = 0 Then ramka_opisowa = New Rectangle(opis_ramka_X, opis_ramka_Y, sG, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 90 Then ramka_opisowa = New Rectangle(opis_ramka_X, opis_ramka_Y + rV - sG, sG, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 180 Then ramka_opisowa = New Rectangle(opis_ramka_X, opis_ramka_Y, sG, opis_ramka_Height, FrameColor, FrameColor, 0)
                    If opis_ramka_Angle = 270 Then ramka_opisowa = New Rectangle(opis_ramka_X, opis_ramka_Y - rV + sG, sG, opis_ramka_Height, FrameColor, FrameColor, 0)
                    ramka_opisowa.Angle = opis_ramka_Angle
                    ImpositionState.SourcePage.Elements.Add(ramka_opisowa)
                End If

            End If

        Else
            ' Copying the NUD_HNetto_i background onto NUD_Sg_i gives it the same color as that
            ' field.
            Form_Glowna.NUD_Sg_i.BackColor = Form_Glowna.NUD_HNetto_i.BackColor
            ' fokusaIG is cleared on each call where neither bleed field has focus.
            Form_Glowna.fokusaIG = False
            ' Refresh repaints NUD_Sg_i at once so the new background color is visible without
            ' waiting for the next paint.
            Form_Glowna.NUD_Sg_i.Refresh()
        End If
    End Sub

End Class
End Namespace
