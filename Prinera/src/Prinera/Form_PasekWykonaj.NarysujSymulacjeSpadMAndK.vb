' Draws filled strips onto the imposition source page while a given numeric field on Form_Glowna
' has input focus, and restores that field's look once it no longer has focus. Each method takes a
' frame's position, rotation and sizes (rH along its width, rV along its height). From these it
' builds one or more DynamicPDF rectangles filled with FrameColor and sized by the field's value,
' turns them by the frame angle and adds them to ImpositionState.SourcePage.Elements. For the
' sides drawn with sL and sW, the leading number in the frame text picks the edge by parity, so
' odd and even frames get the strip on opposite sides. NarysujSymulacjeSpadK draws all four sides
' from one value, while the other methods each draw one side.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports App.Geometry

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits Form

    ''' <summary>
    ''' Draws one strip of width sL and full frame height, and only while NUD_Sw_m has focus. Odd
    ''' values of the first colon-separated field of opis_ramka_txt put the strip at the frame
    ''' origin, and even values put it at the far edge of the frame's width.
    ''' </summary>
    Public Sub NarysujSymulacjeSpadWewnetrznyM(ByVal opis_ramka_txt As String, ByVal opis_ramka_Angle As Integer, ByVal opis_ramka_X As Single, ByVal opis_ramka_Y As Single, ByVal opis_ramka_Width As Single, ByVal opis_ramka_Height As Single, ByVal rH As Single, ByVal rV As Single, sL As Single)
        If My.Forms.Form_Glowna.NUD_Sw_m.Focused = True Then

            Dim Rectangle As Rectangle = Nothing
            ' CInt throws if the text before the first colon is not numeric, so the text must
            ' start with an integer. A negative odd value gives Mod 2 = -1 in Visual Basic and
            ' matches neither branch, so nothing is drawn.
            Dim Podzial() As String = opis_ramka_txt.Split(":")
            If CInt(Podzial(0)) Mod 2 = 1 Then
                ' For an odd index all four angles build the same rectangle at the origin, and the
                ' Angle set below orients it with the frame.
                If opis_ramka_Angle = 0 Then Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y, sL, opis_ramka_Height, FrameColor, FrameColor, 0)
                If opis_ramka_Angle = 90 Then Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y, sL, opis_ramka_Height, FrameColor, FrameColor, 0)
                If opis_ramka_Angle = 180 Then Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y, sL, opis_ramka_Height, FrameColor, FrameColor, 0)
                If opis_ramka_Angle = 270 Then Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y, sL, opis_ramka_Height, FrameColor, FrameColor, 0)
                ' A rectangle is built only for 0, 90, 180 and 270, so the angle must be one of
                ' these values before Angle is set.
                Rectangle.Angle = opis_ramka_Angle
                ImpositionState.SourcePage.Elements.Add(Rectangle)
            End If
            If CInt(Podzial(0)) Mod 2 = 0 Then
                ' For an even index the strip is shifted by rH - sL along the direction the
                ' frame's width runs after rotation. Example at angle 0 with X = 100, rH = 50, sL
                ' = 3: the strip starts at 147 and ends at 150, the frame's far edge. At 180 it
                ' starts at 100 - 50 + 3 = 53, because the code treats the rotated width as
                ' running toward smaller X.
                If opis_ramka_Angle = 0 Then Rectangle = New Rectangle(opis_ramka_X + rH - sL, opis_ramka_Y, sL, opis_ramka_Height, FrameColor, FrameColor, 0)
                If opis_ramka_Angle = 90 Then Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y + rH - sL, sL, opis_ramka_Height, FrameColor, FrameColor, 0)
                If opis_ramka_Angle = 180 Then Rectangle = New Rectangle(opis_ramka_X - rH + sL, opis_ramka_Y, sL, opis_ramka_Height, FrameColor, FrameColor, 0)
                If opis_ramka_Angle = 270 Then Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y - rH + sL, sL, opis_ramka_Height, FrameColor, FrameColor, 0)
                Rectangle.Angle = opis_ramka_Angle
                ImpositionState.SourcePage.Elements.Add(Rectangle)
            End If
        Else
            ' Without focus nothing is drawn. The field takes on the NUD_HNetto_m background,
            ' fokusaIWm is cleared, and Refresh repaints the field at once instead of waiting for
            ' the next paint.
            My.Forms.Form_Glowna.NUD_Sw_m.BackColor = My.Forms.Form_Glowna.NUD_HNetto_m.BackColor
            My.Forms.Form_Glowna.fokusaIWm = False
            My.Forms.Form_Glowna.NUD_Sw_m.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Draws a strip of width sW for NUD_Sz_m with the parity reversed: odd indexes get the
    ''' far-edge strip and even indexes the origin strip. For the same frame text it therefore marks
    ''' the side opposite to NarysujSymulacjeSpadWewnetrznyM.
    ''' </summary>
    Public Sub NarysujSymulacjeSpadZewnetrznyM(ByVal strona_arkusza As Integer, ByVal kolumna As Integer, ByVal wiersz As Integer, ByVal opis_ramka_txt As String, ByVal opis_ramka_Angle As Integer, ByVal opis_ramka_X As Single, ByVal opis_ramka_Y As Single, ByVal opis_ramka_Width As Single, ByVal opis_ramka_Height As Single, ByVal rH As Single, ByVal rV As Single, ByVal sW As Single)
        If My.Forms.Form_Glowna.NUD_Sz_m.Focused = True Then
            Dim Rectangle As Rectangle = Nothing
            Dim Podzial() As String = opis_ramka_txt.Split(":")

            If CInt(Podzial(0)) Mod 2 = 1 Then
                ' Example at angle 90 with Y = 20, rH = 60, sW = 5: the strip is placed at Y = 75,
                ' so it covers the last 5 units of the frame's rotated width.
                If opis_ramka_Angle = 0 Then Rectangle = New Rectangle(opis_ramka_X + rH - sW, opis_ramka_Y, sW, opis_ramka_Height, FrameColor, FrameColor, 0)
                If opis_ramka_Angle = 90 Then Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y + rH - sW, sW, opis_ramka_Height, FrameColor, FrameColor, 0)
                If opis_ramka_Angle = 180 Then Rectangle = New Rectangle(opis_ramka_X - rH + sW, opis_ramka_Y, sW, opis_ramka_Height, FrameColor, FrameColor, 0)
                If opis_ramka_Angle = 270 Then Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y - rH + sW, sW, opis_ramka_Height, FrameColor, FrameColor, 0)
                Rectangle.Angle = opis_ramka_Angle
                ImpositionState.SourcePage.Elements.Add(Rectangle)
            End If

            If CInt(Podzial(0)) Mod 2 = 0 Then
                ' All four angles build one rectangle at the origin and rely on Angle for its
                ' orientation.
                If opis_ramka_Angle = 0 Then Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y, sW, opis_ramka_Height, FrameColor, FrameColor, 0)
                If opis_ramka_Angle = 90 Then Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y, sW, opis_ramka_Height, FrameColor, FrameColor, 0)
                If opis_ramka_Angle = 180 Then Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y, sW, opis_ramka_Height, FrameColor, FrameColor, 0)
                If opis_ramka_Angle = 270 Then Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y, sW, opis_ramka_Height, FrameColor, FrameColor, 0)
                Rectangle.Angle = opis_ramka_Angle
                ImpositionState.SourcePage.Elements.Add(Rectangle)
            End If
        Else
            ' When focus is lost, NUD_Sz_m returns to the NUD_HNetto_m background and fokusaIZm is
            ' cleared.
            My.Forms.Form_Glowna.NUD_Sz_m.BackColor = My.Forms.Form_Glowna.NUD_HNetto_m.BackColor
            My.Forms.Form_Glowna.fokusaIZm = False
            My.Forms.Form_Glowna.NUD_Sz_m.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Draws a strip across the full frame width with height sG at the frame origin. It also draws
    ''' when ChB_SpadyRowne_m is checked and NUD_Sz_m has focus, so editing that field with the box
    ''' checked shows this side as well. Or and And evaluate both operands, and every operand here
    ''' is a plain property read.
    ''' </summary>
    Public Sub NarysujSymulacjeSpadGornyM(ByVal strona_arkusza As Integer, ByVal kolumna As Integer, ByVal wiersz As Integer, ByVal opis_ramka_txt As String, ByVal opis_ramka_Angle As Integer, ByVal opis_ramka_X As Single, ByVal opis_ramka_Y As Single, ByVal opis_ramka_Width As Single, ByVal opis_ramka_Height As Single, ByVal rH As Single, ByVal rV As Single, ByVal sG As Single)

        If My.Forms.Form_Glowna.NUD_Sg_m.Focused = True Or
        (My.Forms.Form_Glowna.ChB_SpadyRowne_m.Checked = True And My.Forms.Form_Glowna.NUD_Sz_m.Focused = True) Then
            Dim Rectangle As Rectangle = Nothing
            Dim Podzial() As String = opis_ramka_txt.Split(":")

            ' Both parity branches build the same rectangle, so the frame index does not change
            ' this side. The text must still start with an integer, because CInt runs before
            ' either test.
            If CInt(Podzial(0)) Mod 2 = 1 Then
                If opis_ramka_Angle = 0 Then Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y, opis_ramka_Width, sG, FrameColor, FrameColor, 0)
                If opis_ramka_Angle = 90 Then Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y, opis_ramka_Width, sG, FrameColor, FrameColor, 0)
                If opis_ramka_Angle = 180 Then Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y, opis_ramka_Width, sG, FrameColor, FrameColor, 0)
                If opis_ramka_Angle = 270 Then Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y, opis_ramka_Width, sG, FrameColor, FrameColor, 0)
                Rectangle.Angle = opis_ramka_Angle
                ImpositionState.SourcePage.Elements.Add(Rectangle)
            End If


            If CInt(Podzial(0)) Mod 2 = 0 Then
                If opis_ramka_Angle = 0 Then Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y, opis_ramka_Width, sG, FrameColor, FrameColor, 0)
                If opis_ramka_Angle = 90 Then Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y, opis_ramka_Width, sG, FrameColor, FrameColor, 0)
                If opis_ramka_Angle = 180 Then Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y, opis_ramka_Width, sG, FrameColor, FrameColor, 0)
                If opis_ramka_Angle = 270 Then Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y, opis_ramka_Width, sG, FrameColor, FrameColor, 0)
                Rectangle.Angle = opis_ramka_Angle
                ImpositionState.SourcePage.Elements.Add(Rectangle)
            End If
        Else
            ' Only NUD_Sg_m and fokusaIGm are reset here, even though NUD_Sz_m can also trigger
            ' drawing in this method.
            My.Forms.Form_Glowna.NUD_Sg_m.BackColor = My.Forms.Form_Glowna.NUD_HNetto_m.BackColor
            My.Forms.Form_Glowna.fokusaIGm = False
            My.Forms.Form_Glowna.NUD_Sg_m.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Draws a strip of height sD across the full width at the far edge of the frame's height. It
    ''' follows the same focus rule as NarysujSymulacjeSpadGornyM, with NUD_Sd_m in place of
    ''' NUD_Sg_m.
    ''' </summary>
    Public Sub NarysujSymulacjeSpadDolnyM(ByVal strona_arkusza As Integer, ByVal kolumna As Integer, ByVal wiersz As Integer, ByVal opis_ramka_txt As String, ByVal opis_ramka_Angle As Integer, ByVal opis_ramka_X As Single, ByVal opis_ramka_Y As Single, ByVal opis_ramka_Width As Single, ByVal opis_ramka_Height As Single, ByVal rH As Single, ByVal rV As Single, ByVal sD As Single)
        If My.Forms.Form_Glowna.NUD_Sd_m.Focused = True Or (My.Forms.Form_Glowna.ChB_SpadyRowne_m.Checked = True And My.Forms.Form_Glowna.NUD_Sz_m.Focused = True) Then
            Dim Rectangle As Rectangle = Nothing
            Dim Podzial() As String = opis_ramka_txt.Split(":")

            If CInt(Podzial(0)) Mod 2 = 1 Then
                ' The shift rV - sD runs along the rotated height. Example at angle 0 with Y =
                ' 200, rV = 80, sD = 3: the strip starts at 277 and ends at 280. At 90 the same
                ' shift is subtracted from X, because the code treats the height at that angle as
                ' running toward smaller X.
                If opis_ramka_Angle = 0 Then Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y + rV - sD, opis_ramka_Width, sD, FrameColor, FrameColor, 0)
                If opis_ramka_Angle = 90 Then Rectangle = New Rectangle(opis_ramka_X - rV + sD, opis_ramka_Y, opis_ramka_Width, sD, FrameColor, FrameColor, 0)
                If opis_ramka_Angle = 180 Then Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y - rV + sD, opis_ramka_Width, sD, FrameColor, FrameColor, 0)
                If opis_ramka_Angle = 270 Then Rectangle = New Rectangle(opis_ramka_X + rV - sD, opis_ramka_Y, opis_ramka_Width, sD, FrameColor, FrameColor, 0)
                Rectangle.Angle = opis_ramka_Angle
                ImpositionState.SourcePage.Elements.Add(Rectangle)
            End If


            If CInt(Podzial(0)) Mod 2 = 0 Then
                ' This branch matches the odd branch, so parity does not affect the bottom strip.
                If opis_ramka_Angle = 0 Then Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y + rV - sD, opis_ramka_Width, sD, FrameColor, FrameColor, 0)
                If opis_ramka_Angle = 90 Then Rectangle = New Rectangle(opis_ramka_X - rV + sD, opis_ramka_Y, opis_ramka_Width, sD, FrameColor, FrameColor, 0)
                If opis_ramka_Angle = 180 Then Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y - rV + sD, opis_ramka_Width, sD, FrameColor, FrameColor, 0)
                If opis_ramka_Angle = 270 Then Rectangle = New Rectangle(opis_ramka_X + rV - sD, opis_ramka_Y, opis_ramka_Width, sD, FrameColor, FrameColor, 0)
                Rectangle.Angle = opis_ramka_Angle
                ImpositionState.SourcePage.Elements.Add(Rectangle)
            End If
        Else
            ' When focus is lost, NUD_Sd_m returns to the NUD_HNetto_m background and fokusaIDm is
            ' cleared.
            My.Forms.Form_Glowna.NUD_Sd_m.BackColor = My.Forms.Form_Glowna.NUD_HNetto_m.BackColor
            My.Forms.Form_Glowna.fokusaIDm = False
            My.Forms.Form_Glowna.NUD_Sd_m.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Draws all four sides with one width sL while NUD_Sl_i has focus. The left and top strips sit
    ''' at the frame origin, and the right and bottom strips are shifted by rH - sL and rV - sL
    ''' along the rotated axes. Parity is not consulted and opis_ramka_txt is never parsed, so the
    ''' text needs no numeric prefix here.
    ''' </summary>
    Public Sub NarysujSymulacjeSpadK(ByVal strona_arkusza As Integer, ByVal kolumna As Integer, ByVal wiersz As Integer, ByVal opis_ramka_txt As String, ByVal opis_ramka_Angle As Integer, ByVal opis_ramka_X As Single, ByVal opis_ramka_Y As Single, ByVal opis_ramka_Width As Single, ByVal opis_ramka_Height As Single, ByVal rH As Single, ByVal rV As Single, ByVal sL As Single)
        If My.Forms.Form_Glowna.NUD_Sl_i.Focused = True Then
            Dim Rectangle As Rectangle

            ' The left strip needs no angle test, because it is anchored at the origin and Angle
            ' orients it.
            Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y, sL, opis_ramka_Height, FrameColor, FrameColor, 0)
            Rectangle.Angle = opis_ramka_Angle
            ImpositionState.SourcePage.Elements.Add(Rectangle)

            ' The Rectangle variable is reused, and each Add receives whatever was last assigned
            ' to it. The angle must be one of the four handled values for this step to add a new
            ' right-hand strip.
            If opis_ramka_Angle = 0 Then Rectangle = New Rectangle(opis_ramka_X + rH - sL, opis_ramka_Y, sL, opis_ramka_Height, FrameColor, FrameColor, 0)
            If opis_ramka_Angle = 90 Then Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y + rH - sL, sL, opis_ramka_Height, FrameColor, FrameColor, 0)
            If opis_ramka_Angle = 180 Then Rectangle = New Rectangle(opis_ramka_X - rH + sL, opis_ramka_Y, sL, opis_ramka_Height, FrameColor, FrameColor, 0)
            If opis_ramka_Angle = 270 Then Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y - rH + sL, sL, opis_ramka_Height, FrameColor, FrameColor, 0)
            Rectangle.Angle = opis_ramka_Angle
            ImpositionState.SourcePage.Elements.Add(Rectangle)


            ' The top strip spans the full frame width and is sL high. Like the left strip, it is
            ' placed at the origin for every angle.
            Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y, opis_ramka_Width, sL, FrameColor, FrameColor, 0)
            Rectangle.Angle = opis_ramka_Angle
            ImpositionState.SourcePage.Elements.Add(Rectangle)

            ' Example at angle 0 with Y = 10, rV = 40, sL = 2: the bottom strip starts at 48 and
            ' ends at 50.
            If opis_ramka_Angle = 0 Then Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y + rV - sL, opis_ramka_Width, sL, FrameColor, FrameColor, 0)
            If opis_ramka_Angle = 90 Then Rectangle = New Rectangle(opis_ramka_X - rV + sL, opis_ramka_Y, opis_ramka_Width, sL, FrameColor, FrameColor, 0)
            If opis_ramka_Angle = 180 Then Rectangle = New Rectangle(opis_ramka_X, opis_ramka_Y - rV + sL, opis_ramka_Width, sL, FrameColor, FrameColor, 0)
            If opis_ramka_Angle = 270 Then Rectangle = New Rectangle(opis_ramka_X + rV - sL, opis_ramka_Y, opis_ramka_Width, sL, FrameColor, FrameColor, 0)
            Rectangle.Angle = opis_ramka_Angle
            ImpositionState.SourcePage.Elements.Add(Rectangle)

        Else
            ' When NUD_Sl_i loses focus, all four _i fields are reset to the NUD_HNetto_i
            ' background and their four fokusa flags are cleared. This matches the four strips the
            ' method draws from that one field.
            My.Forms.Form_Glowna.NUD_Sl_i.BackColor = My.Forms.Form_Glowna.NUD_HNetto_i.BackColor
            My.Forms.Form_Glowna.fokusaIL = False
            My.Forms.Form_Glowna.NUD_Sl_i.Refresh()

            My.Forms.Form_Glowna.NUD_Sp_i.BackColor = My.Forms.Form_Glowna.NUD_HNetto_i.BackColor
            My.Forms.Form_Glowna.fokusaIP = False
            My.Forms.Form_Glowna.NUD_Sp_i.Refresh()

            My.Forms.Form_Glowna.NUD_Sg_i.BackColor = My.Forms.Form_Glowna.NUD_HNetto_i.BackColor
            My.Forms.Form_Glowna.fokusaIG = False
            My.Forms.Form_Glowna.NUD_Sg_i.Refresh()

            My.Forms.Form_Glowna.NUD_Sd_i.BackColor = My.Forms.Form_Glowna.NUD_HNetto_i.BackColor
            My.Forms.Form_Glowna.fokusaID = False
            My.Forms.Form_Glowna.NUD_Sd_i.Refresh()
        End If

    End Sub

End Class
End Namespace
