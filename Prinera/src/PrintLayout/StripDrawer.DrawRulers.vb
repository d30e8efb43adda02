' Draws dimension rulers as PDF cut marks on the shared source page: a main line between two end
' bars, with either filled arrowheads and a numeric label or small unit ticks, depending on
' length. DrawHorizontalRuler and DrawVerticalRuler follow the same steps on swapped axes. Both
' take positions in layout units and multiply each coordinate by SettingsExporter.UnitScale before
' handing it to DynamicPDF. Each leaves the ruler's far end in the module-level BaseX and
' CurrentY, so later drawing can continue from there.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Text
Imports App.Geometry
Imports SettingsExport

Namespace PrintLayout
Partial Module StripDrawer

    ''' <summary>
    ''' Draws a ruler from (x, y) to (x + length, y), with end bars reaching 2.5 units above and
    ''' below the line, then sets BaseX to the right end and CurrentY to y.
    ''' </summary>
    Public Sub DrawHorizontalRuler(markType As String, x As Single, y As Single, length As Single)

        Dim CutContourColor As New CmykColor(0, 1, 1, 0)

        ' The line colour is red (full magenta and yellow) only when markType equals the string
        ' stored under this fixed table id. Any other value, including Nothing, switches it to
        ' cyan.
        If markType <> StringTable.StringTable.LookupString(56918) Then
            CutContourColor = New CmykColor(1, 0, 0, 0)
        End If

        'direct cut

        'horizotal
        ImpositionState.SourcePage.Elements.Add(New Line(x * SettingsExporter.UnitScale, y * SettingsExporter.UnitScale, (x + length) * SettingsExporter.UnitScale, y * SettingsExporter.UnitScale, 1, CutContourColor))

        'vertical
        ImpositionState.SourcePage.Elements.Add(New Line(x * SettingsExporter.UnitScale, (y - 2.5) * SettingsExporter.UnitScale, x * SettingsExporter.UnitScale, (y + 2.5) * SettingsExporter.UnitScale, 1, CutContourColor))
        ImpositionState.SourcePage.Elements.Add(New Line((x + length) * SettingsExporter.UnitScale, (y - 2.5) * SettingsExporter.UnitScale, (x + length) * SettingsExporter.UnitScale, (y + 2.5) * SettingsExporter.UnitScale, 1, CutContourColor))

        'cross

        If length > 8 Then
            ' Each arrowhead is a filled three-point path: it starts at the ruler end and goes 2
            ' units inward, 1 unit above and 1 unit below the line. They are drawn only when
            ' length exceeds 8, which leaves room for both heads and the label.
            Dim c1 As New Path(x * SettingsExporter.UnitScale, y * SettingsExporter.UnitScale, CutContourColor, CutContourColor, 0, LineStyle.Solid, True)
            c1.SubPaths.Add(New LineSubPath((x + 2) * SettingsExporter.UnitScale, (y - 1) * SettingsExporter.UnitScale))
            c1.SubPaths.Add(New LineSubPath((x + 2) * SettingsExporter.UnitScale, (y + 1) * SettingsExporter.UnitScale))
            ImpositionState.SourcePage.Elements.Add(c1)

            Dim c2 As New Path((x + length) * SettingsExporter.UnitScale, y * SettingsExporter.UnitScale, CutContourColor, CutContourColor, 0, LineStyle.Solid, True)
            c2.SubPaths.Add(New LineSubPath((x + length - 2) * SettingsExporter.UnitScale, (y - 1) * SettingsExporter.UnitScale))
            c2.SubPaths.Add(New LineSubPath((x + length - 2) * SettingsExporter.UnitScale, (y + 1) * SettingsExporter.UnitScale))
            ImpositionState.SourcePage.Elements.Add(c2)
        End If

        'dimension

        If length > 8 Then
            ' The label text is the length value itself, centred in a box as wide as the ruler and
            ' 5 units tall, with its top edge 2.5 units above the line.
            Dim label As New Label(length, x * SettingsExporter.UnitScale, (y - 2.5) * SettingsExporter.UnitScale, length * SettingsExporter.UnitScale, 5 * SettingsExporter.UnitScale, LabelFont, 10, TextAlign.Center, LabelColor)
            Dim len As Single = LabelFont.GetTextWidth(length, 10)
            ' LabelFont.GetTextWidth gives the text width at size 10 in page units, so len/2 is
            ' added after scaling, not before. The result is a band 5 units thick, centred on the
            ' ruler, spanning the text plus 1 unit on each side. It is added before the label, so
            ' the label lies on top of it.
            ImpositionState.SourcePage.Elements.Add(New Line((x + length / 2 - 1) * SettingsExporter.UnitScale - (len / 2), y * SettingsExporter.UnitScale, (x + length / 2 + 1) * SettingsExporter.UnitScale + (len / 2), y * SettingsExporter.UnitScale, 5 * SettingsExporter.UnitScale, CutContourColor))
            label.VAlign = VAlign.Bottom
            ImpositionState.SourcePage.Elements.Add(label)
        Else
            ' Rulers of 8 or less get a tick at each whole unit from the start instead of arrows
            ' and a label. For length 5.5, the ceiling is 6, which drops to 5, giving ticks at x+1
            ' to x+5. For length 5, the count drops to 4, so no tick lands on the end bar at x+5.
            ' For length 0, the count becomes -1 and the loop draws nothing.
            Dim tickCount As Integer = CInt(Math.Ceiling(length))
            If tickCount + 1 > length Then
                tickCount -= 1
            End If
            For n As Integer = 1 To tickCount
                ImpositionState.SourcePage.Elements.Add(New Line((x + n) * SettingsExporter.UnitScale, (y - 1) * SettingsExporter.UnitScale, (x + n) * SettingsExporter.UnitScale, (y + 1) * SettingsExporter.UnitScale, 0.5, CutContourColor))
            Next
        End If

        BaseX = x + length
        CurrentY = y

    End Sub

    ''' <summary>
    ''' Vertical version of DrawHorizontalRuler. It runs from (x, y) down to (x, y + length), with
    ''' end bars reaching 2.5 units left and right, and sets BaseX to x and CurrentY to y + length.
    ''' </summary>
    Public Sub DrawVerticalRuler(markType As String, x As Single, y As Single, length As Single)

        Dim CutContourColor As New CmykColor(0, 1, 1, 0)

        If markType <> StringTable.StringTable.LookupString(56918) Then
            CutContourColor = New CmykColor(1, 0, 0, 0)
        End If

        Dim TextColor As New CmykColor(0, 1, 1, 0)

        'direct cut

        'vertical
        ImpositionState.SourcePage.Elements.Add(New Line(x * SettingsExporter.UnitScale, y * SettingsExporter.UnitScale, x * SettingsExporter.UnitScale, (y + length) * SettingsExporter.UnitScale, 1, CutContourColor))

        'horizontal
        ImpositionState.SourcePage.Elements.Add(New Line((x - 2.5) * SettingsExporter.UnitScale, y * SettingsExporter.UnitScale, (x + 2.5) * SettingsExporter.UnitScale, y * SettingsExporter.UnitScale, 1, CutContourColor))
        ImpositionState.SourcePage.Elements.Add(New Line((x - 2.5) * SettingsExporter.UnitScale, (y + length) * SettingsExporter.UnitScale, (x + 2.5) * SettingsExporter.UnitScale, (y + length) * SettingsExporter.UnitScale, 1, CutContourColor))

        'cross

        If length > 8 Then
            ' The arrowheads point along the y axis here, 2 units in from each end and 1 unit
            ' either side of the line.
            Dim c1 As New Path(x * SettingsExporter.UnitScale, y * SettingsExporter.UnitScale, CutContourColor, CutContourColor, 0, LineStyle.Solid, True)
            c1.SubPaths.Add(New LineSubPath((x - 1) * SettingsExporter.UnitScale, (y + 2) * SettingsExporter.UnitScale))
            c1.SubPaths.Add(New LineSubPath((x + 1) * SettingsExporter.UnitScale, (y + 2) * SettingsExporter.UnitScale))
            ImpositionState.SourcePage.Elements.Add(c1)

            Dim c2 As New Path(x * SettingsExporter.UnitScale, (y + length) * SettingsExporter.UnitScale, CutContourColor, CutContourColor, 0, LineStyle.Solid, True)
            c2.SubPaths.Add(New LineSubPath((x - 1) * SettingsExporter.UnitScale, (y + length - 2) * SettingsExporter.UnitScale))
            c2.SubPaths.Add(New LineSubPath((x + 1) * SettingsExporter.UnitScale, (y + length - 2) * SettingsExporter.UnitScale))
            ImpositionState.SourcePage.Elements.Add(c2)
        End If

        'dimension

        If length > 8 Then
            ' The label box starts at the ruler's far end, 2.5 units left of the line. It is then
            ' rotated by 270 degrees, so the text runs along the vertical ruler.
            Dim label As New Label(length, (x - 2.5) * SettingsExporter.UnitScale, (y + length) * SettingsExporter.UnitScale, length * SettingsExporter.UnitScale, 5 * SettingsExporter.UnitScale, LabelFont, 10, TextAlign.Center, LabelColor)
            Dim len As Single = LabelFont.GetTextWidth(length, 10)
            ' As in the horizontal ruler, the scaled half text width widens the band along y, so
            ' the band covers the rotated label.
            ImpositionState.SourcePage.Elements.Add(New Line(x * SettingsExporter.UnitScale, (y + length / 2 - 1) * SettingsExporter.UnitScale - (len / 2), x * SettingsExporter.UnitScale, (y + length / 2 + 1) * SettingsExporter.UnitScale + (len / 2), 5 * SettingsExporter.UnitScale, CutContourColor))
            label.VAlign = VAlign.Bottom
            label.Angle = 270
            ImpositionState.SourcePage.Elements.Add(label)
        Else
            ' The tick count is worked out the same way as in DrawHorizontalRuler; ticks here are
            ' horizontal strokes at y+1, y+2 and so on.
            Dim tickCount As Integer = CInt(Math.Ceiling(length))
            If tickCount + 1 > length Then
                tickCount -= 1
            End If
            For n As Integer = 1 To tickCount
                ImpositionState.SourcePage.Elements.Add(New Line((x - 1) * SettingsExporter.UnitScale, (y + n) * SettingsExporter.UnitScale, (x + 1) * SettingsExporter.UnitScale, (y + n) * SettingsExporter.UnitScale, 0.5, CutContourColor))
            Next
        End If

        BaseX = x
        CurrentY = y + length

    End Sub

End Module
End Namespace
