' Draws one registration mark onto ImpositionState.SourcePage at a given position, choosing one of
' three mark styles by SettingsExporter.ExportIndex. Every coordinate is in layout units
' multiplied by SettingsExporter.UnitScale, while the stroke thickness from the Znaczniki_Pasery
' form is passed through unscaled. Each style first lays down a cmykWhite square as large as the
' mark, then adds its circles and lines on top. Elements are appended in order, so later ones
' stack over earlier ones on the page.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Xp and Yp are the top-left corner of the square the mark fills. gdzie is only compared with
    ''' "L", "R" and "P", which choose the crosshair shape for export styles 1 and 2. Any other
    ''' value draws no crosshair there. Style 3 ignores gdzie. An ExportIndex other than 1, 2 or 3
    ''' adds nothing to the page.
    ''' </summary>
    Public Sub RysujPaseryZnacznik(Yp As Single, Xp As Single, gdzie As String)
        ' The numeric control's value becomes a Single. It is used as-is for every line width and
        ' circle stroke, and is never multiplied by UnitScale, unlike the positions.
        Dim Gruboc As Single = My.Forms.Znaczniki_Pasery.nud_PaseryGrubosc.Value
        Dim Srednicaf As Single
        ' Srednicaf is the side of the square, and so the whole size of the mark. With split pages
        ' it comes from ImpositionState.StartPageOffset instead of the form's diameter control.
        If ImpositionState.IsSplitPages = True Then
            Srednicaf = ImpositionState.StartPageOffset
        Else
            Srednicaf = My.Forms.Znaczniki_Pasery.nud_PaserySrednica.Value
        End If
        ' Srednicap is one sixth of the mark size and is used only by style 3. There it spaces the
        ' grid lines at 2 and 4 sixths and splits them into segments at 1, 3 and 5 sixths.
        Dim Srednicap As Single = Srednicaf / 6
        ' The three ExportIndex tests are separate Ifs, not ElseIf, but only one can match a
        ' single value. In the circle below, half the stroke is taken from the scaled half-size
        ' before shrinking by 0.8. For example, with Srednicaf 10, UnitScale 2 and Gruboc 1, the
        ' radius is (10 - 0.5) * 0.8 = 7.6, inside the 10-unit half-width of the square.
        If SettingsExporter.ExportIndex = 1 Then
            ' Rysuję Znaczniki w Strefie CMYK
            ' Rysuję Strefę
            ImpositionState.SourcePage.Elements.Add(New PageElements.Rectangle(Xp * SettingsExporter.UnitScale, Yp * SettingsExporter.UnitScale, Srednicaf * SettingsExporter.UnitScale, Srednicaf * SettingsExporter.UnitScale, 0, cmykWhite))
            ' Rysuję koło
            ImpositionState.SourcePage.Elements.Add(New PageElements.Circle(CType(((Xp + (Srednicaf / 2)) * SettingsExporter.UnitScale), Single), ((Yp + (Srednicaf / 2)) * SettingsExporter.UnitScale), (((Srednicaf / 2) * SettingsExporter.UnitScale) - Gruboc / 2) * 0.8, My.Forms.Znaczniki_Pasery.KZP, cmykWhite, Gruboc))

            ' piony

            If gdzie = "L" Then
                ' góra 
                ImpositionState.SourcePage.Elements.Add(New PageElements.Line(CType((Xp + Srednicaf / 2) * SettingsExporter.UnitScale, Single), (Yp * SettingsExporter.UnitScale), CType((Xp + Srednicaf / 2) * SettingsExporter.UnitScale, Single), ((Yp + Srednicaf) * SettingsExporter.UnitScale), Gruboc, My.Forms.Znaczniki_Pasery.KZP))
                ' bok 
                ImpositionState.SourcePage.Elements.Add(New PageElements.Line((Xp * SettingsExporter.UnitScale), (Yp + Srednicaf / 2) * SettingsExporter.UnitScale, (Xp + Srednicaf) * SettingsExporter.UnitScale, (Yp + Srednicaf / 2) * SettingsExporter.UnitScale, Gruboc, My.Forms.Znaczniki_Pasery.KZP))
            End If

            ' poziomy
            If gdzie = "R" Then
                ' For "R" the vertical stroke runs half a mark size beyond the square at both
                ' ends, while the horizontal one stays inside it. With Srednicaf 10, the vertical
                ' goes from Yp - 5 to Yp + 15. "L" keeps both strokes inside the square. "P"
                ' instead stretches the horizontal stroke half a size past the left and right
                ' edges.
                ImpositionState.SourcePage.Elements.Add(New PageElements.Line(CType((Xp + Srednicaf / 2) * SettingsExporter.UnitScale, Single), (Yp - Srednicaf / 2) * SettingsExporter.UnitScale, (Xp + Srednicaf / 2) * SettingsExporter.UnitScale, ((Yp + Srednicaf) + (Srednicaf / 2)) * SettingsExporter.UnitScale, Gruboc, My.Forms.Znaczniki_Pasery.KZP))
                ' bok 
                ImpositionState.SourcePage.Elements.Add(New PageElements.Line(Xp * SettingsExporter.UnitScale, (Yp + Srednicaf / 2) * SettingsExporter.UnitScale, (Xp + Srednicaf) * SettingsExporter.UnitScale, (Yp + Srednicaf / 2) * SettingsExporter.UnitScale, Gruboc, My.Forms.Znaczniki_Pasery.KZP))
            End If

            ' prawy 

            If gdzie = "P" Then

                ' góra 
                ImpositionState.SourcePage.Elements.Add(New PageElements.Line(CType((Xp + Srednicaf / 2) * SettingsExporter.UnitScale, Single), (Yp * SettingsExporter.UnitScale), CType((Xp + Srednicaf / 2) * SettingsExporter.UnitScale, Single), ((Yp + Srednicaf) * SettingsExporter.UnitScale), Gruboc, My.Forms.Znaczniki_Pasery.KZP))
                ' bok
                ImpositionState.SourcePage.Elements.Add(New PageElements.Line(CType(((Xp - (Srednicaf / 2)) * SettingsExporter.UnitScale), Single), (Yp + Srednicaf / 2) * SettingsExporter.UnitScale, CType(((Xp + Srednicaf) + ((Srednicaf) / 2)) * SettingsExporter.UnitScale, Single), (Yp + Srednicaf / 2) * SettingsExporter.UnitScale, Gruboc, My.Forms.Znaczniki_Pasery.KZP))

            End If


        End If

        ' Style 2 draws the same square, outer circle and gdzie-dependent crosshair as style 1. It
        ' then adds an inner circle of radius Srednicaf/4 scaled, less half the stroke, with the
        ' two colour arguments in swapped order relative to the outer circle. A cmykWhite cross
        ' spanning only the middle half of the mark follows.
        If SettingsExporter.ExportIndex = 2 Then
            '    Rysuję Strefę
            ImpositionState.SourcePage.Elements.Add(New PageElements.Rectangle(Xp * SettingsExporter.UnitScale, Yp * SettingsExporter.UnitScale, Srednicaf * SettingsExporter.UnitScale, Srednicaf * SettingsExporter.UnitScale, 0, cmykWhite))
            ' Rysuję koło
            ImpositionState.SourcePage.Elements.Add(New PageElements.Circle(CType(((Xp + (Srednicaf / 2)) * SettingsExporter.UnitScale), Single), ((Yp + (Srednicaf / 2)) * SettingsExporter.UnitScale), (((Srednicaf / 2) * SettingsExporter.UnitScale) - Gruboc / 2) * 0.8, My.Forms.Znaczniki_Pasery.KZP, cmykWhite, Gruboc))

            ' piony

            If gdzie = "L" Then
                ' góra 
                ImpositionState.SourcePage.Elements.Add(New PageElements.Line(CType((Xp + Srednicaf / 2) * SettingsExporter.UnitScale, Single), (Yp * SettingsExporter.UnitScale), CType((Xp + Srednicaf / 2) * SettingsExporter.UnitScale, Single), ((Yp + Srednicaf) * SettingsExporter.UnitScale), Gruboc, My.Forms.Znaczniki_Pasery.KZP))
                ' bok 
                ImpositionState.SourcePage.Elements.Add(New PageElements.Line((Xp * SettingsExporter.UnitScale), (Yp + Srednicaf / 2) * SettingsExporter.UnitScale, (Xp + Srednicaf) * SettingsExporter.UnitScale, (Yp + Srednicaf / 2) * SettingsExporter.UnitScale, Gruboc, My.Forms.Znaczniki_Pasery.KZP))
            End If

            ' poziomy
            If gdzie = "R" Then
                ' Identical geometry to the style 1 "R" case. Any change to one style's crosshair
                ' must be repeated in the other branch to keep the two styles aligned.
                ImpositionState.SourcePage.Elements.Add(New PageElements.Line(CType((Xp + Srednicaf / 2) * SettingsExporter.UnitScale, Single), (Yp - Srednicaf / 2) * SettingsExporter.UnitScale, (Xp + Srednicaf / 2) * SettingsExporter.UnitScale, ((Yp + Srednicaf) + (Srednicaf / 2)) * SettingsExporter.UnitScale, Gruboc, My.Forms.Znaczniki_Pasery.KZP))
                ' bok 
                ImpositionState.SourcePage.Elements.Add(New PageElements.Line(Xp * SettingsExporter.UnitScale, (Yp + Srednicaf / 2) * SettingsExporter.UnitScale, (Xp + Srednicaf) * SettingsExporter.UnitScale, (Yp + Srednicaf / 2) * SettingsExporter.UnitScale, Gruboc, My.Forms.Znaczniki_Pasery.KZP))
            End If

            ' prawy 

            If gdzie = "P" Then

                ' góra 
                ImpositionState.SourcePage.Elements.Add(New PageElements.Line(CType((Xp + Srednicaf / 2) * SettingsExporter.UnitScale, Single), (Yp * SettingsExporter.UnitScale), CType((Xp + Srednicaf / 2) * SettingsExporter.UnitScale, Single), ((Yp + Srednicaf) * SettingsExporter.UnitScale), Gruboc, My.Forms.Znaczniki_Pasery.KZP))
                ' bok
                ImpositionState.SourcePage.Elements.Add(New PageElements.Line((Xp - Srednicaf / 2) * SettingsExporter.UnitScale, (Yp + Srednicaf / 2) * SettingsExporter.UnitScale, ((Xp + Srednicaf) + (Srednicaf / 2)) * SettingsExporter.UnitScale, (Yp + Srednicaf / 2) * SettingsExporter.UnitScale, Gruboc, My.Forms.Znaczniki_Pasery.KZP))

            End If

            ' Rysuję koło wewnętrzne
            ImpositionState.SourcePage.Elements.Add(New PageElements.Circle(CType(((Xp + (Srednicaf / 2)) * SettingsExporter.UnitScale), Single), ((Yp + (Srednicaf / 2)) * SettingsExporter.UnitScale), (Srednicaf / 4) * SettingsExporter.UnitScale - Gruboc / 2, cmykWhite, My.Forms.Znaczniki_Pasery.KZP, Gruboc))
            ' krzyż w kole
            ImpositionState.SourcePage.Elements.Add(New PageElements.Line(CType((Xp + Srednicaf / 2) * SettingsExporter.UnitScale, Single), (Yp + Srednicaf / 4) * SettingsExporter.UnitScale, (Xp + Srednicaf / 2) * SettingsExporter.UnitScale, (Yp + Srednicaf / 4 * 3) * SettingsExporter.UnitScale, Gruboc, cmykWhite))
            ' The horizontal arm of the white cross runs from a quarter to three quarters of the
            ' width, matching the inner circle's diameter. These lines are added after the inner
            ' circle and the KZP crosshair, so they sit over both. For example, with Srednicaf 8
            ' the arms span offsets 2 to 6.
            ImpositionState.SourcePage.Elements.Add(New PageElements.Line(CType((Xp + Srednicaf / 4) * SettingsExporter.UnitScale, Single), (Yp + Srednicaf / 2) * SettingsExporter.UnitScale, (Xp + Srednicaf / 4 * 3) * SettingsExporter.UnitScale, (Yp + Srednicaf / 2) * SettingsExporter.UnitScale, Gruboc, cmykWhite))

        End If

        'rysuję w pozostałych strefach oprócz CMYK
        If SettingsExporter.ExportIndex = 3 Then
            ' Rysuję Strefę 
            ImpositionState.SourcePage.Elements.Add(New PageElements.Rectangle(Xp * SettingsExporter.UnitScale, Yp * SettingsExporter.UnitScale, Srednicaf * SettingsExporter.UnitScale, Srednicaf * SettingsExporter.UnitScale, 0, cmykWhite))
            'pionowe
            ImpositionState.SourcePage.Elements.Add(New PageElements.Line(CType((Xp + (Srednicap * 4)) * SettingsExporter.UnitScale, Single), Yp * SettingsExporter.UnitScale, CType((Xp + (Srednicap * 4)) * SettingsExporter.UnitScale, Single), (Yp + Srednicap) * SettingsExporter.UnitScale, Gruboc, Category3Color))
            ' Style 3 draws two vertical lines at 4/6 and 2/6 across, and two horizontal lines at
            ' 4/6 and 2/6 down. Each line is split into segments 0–1, 1–3, 3–5 and 5–6 sixths.
            ' With Srednicaf 12, Srednicap is 2, so this line sits at Xp + 8 and its segments
            ' break at offsets 2, 6 and 10.
            ImpositionState.SourcePage.Elements.Add(New PageElements.Line(CType((Xp + (Srednicap * 4)) * SettingsExporter.UnitScale, Single), (Yp + Srednicap) * SettingsExporter.UnitScale, CType((Xp + (Srednicap * 4)) * SettingsExporter.UnitScale, Single), (Yp + (Srednicap * 3)) * SettingsExporter.UnitScale, Gruboc, Category2Color))
            ' The middle segments are two sixths long, the end segments one sixth. The four
            ' segments together cover the full height from Yp to Yp + Srednicaf.
            ImpositionState.SourcePage.Elements.Add(New PageElements.Line(CType((Xp + (Srednicap * 4)) * SettingsExporter.UnitScale, Single), (Yp + (Srednicap * 3)) * SettingsExporter.UnitScale, CType((Xp + (Srednicap * 4)) * SettingsExporter.UnitScale, Single), (Yp + (Srednicap * 5)) * SettingsExporter.UnitScale, Gruboc, DefaultTextColor))
            ' The last segment ends at Yp + Srednicaf rather than 6 * Srednicap. This gives the
            ' same point up to Single rounding.
            ImpositionState.SourcePage.Elements.Add(New PageElements.Line(CType((Xp + (Srednicap * 4)) * SettingsExporter.UnitScale, Single), (Yp + (Srednicap * 5)) * SettingsExporter.UnitScale, CType((Xp + (Srednicap * 4)) * SettingsExporter.UnitScale, Single), (Yp + Srednicaf) * SettingsExporter.UnitScale, Gruboc, Category1Color))

            ' The line at 2/6 across uses the same four colours as the 4/6 line but in a different
            ' order: Category2, Category1, Category3, then DefaultTextColor from top to bottom.
            ImpositionState.SourcePage.Elements.Add(New PageElements.Line(CType((Xp + (Srednicap * 2)) * SettingsExporter.UnitScale, Single), Yp * SettingsExporter.UnitScale, CType((Xp + (Srednicap * 2)) * SettingsExporter.UnitScale, Single), (Yp + Srednicap) * SettingsExporter.UnitScale, Gruboc, Category2Color))
            ' At each height band the two vertical lines never share a colour. For example, in the
            ' 1–3 sixth band this line is Category1 while the 4/6 line is Category2.
            ImpositionState.SourcePage.Elements.Add(New PageElements.Line(CType((Xp + (Srednicap * 2)) * SettingsExporter.UnitScale, Single), (Yp + Srednicap) * SettingsExporter.UnitScale, CType((Xp + (Srednicap * 2)) * SettingsExporter.UnitScale, Single), (Yp + (Srednicap * 3)) * SettingsExporter.UnitScale, Gruboc, Category1Color))
            ImpositionState.SourcePage.Elements.Add(New PageElements.Line(CType((Xp + (Srednicap * 2)) * SettingsExporter.UnitScale, Single), (Yp + (Srednicap * 3)) * SettingsExporter.UnitScale, CType((Xp + (Srednicap * 2)) * SettingsExporter.UnitScale, Single), (Yp + (Srednicap * 5)) * SettingsExporter.UnitScale, Gruboc, Category3Color))
            ' The bottom segment of this line is DefaultTextColor. At the same height the 4/6 line
            ' uses Category1.
            ImpositionState.SourcePage.Elements.Add(New PageElements.Line(CType((Xp + (Srednicap * 2)) * SettingsExporter.UnitScale, Single), (Yp + (Srednicap * 5)) * SettingsExporter.UnitScale, CType((Xp + (Srednicap * 2)) * SettingsExporter.UnitScale, Single), (Yp + Srednicaf) * SettingsExporter.UnitScale, Gruboc, DefaultTextColor))
            'poziome 
            ImpositionState.SourcePage.Elements.Add(New PageElements.Line(Xp * SettingsExporter.UnitScale, CType((Yp + (Srednicap * 4)) * SettingsExporter.UnitScale, Single), CType((Xp + Srednicap) * SettingsExporter.UnitScale, Single), CType((Yp + (Srednicap * 4)) * SettingsExporter.UnitScale, Single), Gruboc, Category1Color))
            ' The horizontal line at 4/6 down reuses the segment breaks of the vertical lines
            ' along x. Its colours run Category1, Category3, DefaultTextColor, Category2 from left
            ' to right.
            ImpositionState.SourcePage.Elements.Add(New PageElements.Line(CType((Xp + Srednicap) * SettingsExporter.UnitScale, Single), CType((Yp + (Srednicap * 4)) * SettingsExporter.UnitScale, Single), CType((Xp + (Srednicap * 3)) * SettingsExporter.UnitScale, Single), CType((Yp + (Srednicap * 4)) * SettingsExporter.UnitScale, Single), Gruboc, Category3Color))
            ImpositionState.SourcePage.Elements.Add(New PageElements.Line(CType((Xp + (Srednicap * 3)) * SettingsExporter.UnitScale, Single), CType((Yp + (Srednicap * 4)) * SettingsExporter.UnitScale, Single), CType((Xp + (Srednicap * 5)) * SettingsExporter.UnitScale, Single), CType((Yp + (Srednicap * 4)) * SettingsExporter.UnitScale, Single), Gruboc, DefaultTextColor))
            ' This line ends at Xp + Srednicaf, the right edge of the backing square, like its
            ' vertical counterparts.
            ImpositionState.SourcePage.Elements.Add(New PageElements.Line(CType((Xp + (Srednicap * 5)) * SettingsExporter.UnitScale, Single), CType((Yp + (Srednicap * 4)) * SettingsExporter.UnitScale, Single), CType((Xp + Srednicaf) * SettingsExporter.UnitScale, Single), CType((Yp + (Srednicap * 4)) * SettingsExporter.UnitScale, Single), Gruboc, Category2Color))


            ' poziome
            ImpositionState.SourcePage.Elements.Add(New PageElements.Line(Xp * SettingsExporter.UnitScale, CType((Yp + (Srednicap * 2)) * SettingsExporter.UnitScale, Single), CType((Xp + Srednicap) * SettingsExporter.UnitScale, Single), ((Yp + Srednicap * 2)) * SettingsExporter.UnitScale, Gruboc, DefaultTextColor))
            ' The horizontal line at 2/6 down runs DefaultTextColor, Category1, Category2,
            ' Category3 from left to right. It is yet another ordering of the same four colours.
            ImpositionState.SourcePage.Elements.Add(New PageElements.Line(CType((Xp + Srednicap) * SettingsExporter.UnitScale, Single), CType((Yp + (Srednicap * 2)) * SettingsExporter.UnitScale, Single), CType((Xp + (Srednicap * 3)) * SettingsExporter.UnitScale, Single), ((Yp + Srednicap * 2)) * SettingsExporter.UnitScale, Gruboc, Category1Color))
            ImpositionState.SourcePage.Elements.Add(New PageElements.Line(CType((Xp + (Srednicap * 3)) * SettingsExporter.UnitScale, Single), CType((Yp + (Srednicap * 2)) * SettingsExporter.UnitScale, Single), CType((Xp + (Srednicap * 5)) * SettingsExporter.UnitScale, Single), ((Yp + Srednicap * 2)) * SettingsExporter.UnitScale, Gruboc, Category2Color))
            ' After this line the grid is complete. The short crosses in RegistrationColor that
            ' follow span 5/12 to 7/12 of the size around the centre, which lies between the 2/6
            ' and 4/6 grid lines. With Srednicaf 12 they run from offset 5 to 7.
            ImpositionState.SourcePage.Elements.Add(New PageElements.Line(CType((Xp + (Srednicap * 5)) * SettingsExporter.UnitScale, Single), CType((Yp + (Srednicap * 2)) * SettingsExporter.UnitScale, Single), CType((Xp + Srednicaf) * SettingsExporter.UnitScale, Single), ((Yp + Srednicap * 2)) * SettingsExporter.UnitScale, Gruboc, Category3Color))

            ' pionowe w pionie
            ImpositionState.SourcePage.Elements.Add(New PageElements.Line(CType((Xp + (Srednicaf / 2)) * SettingsExporter.UnitScale, Single), CType((Yp + (Srednicaf / 12 * 5)) * SettingsExporter.UnitScale, Single), CType((Xp + (Srednicaf / 2)) * SettingsExporter.UnitScale, Single), CType((Yp + (Srednicaf / 12 * 7)) * SettingsExporter.UnitScale, Single), Gruboc, ImpositionState.RegistrationColor))
            ' poziome w poziomie
            ImpositionState.SourcePage.Elements.Add(New PageElements.Line(CType((Xp + (Srednicaf / 12 * 5)) * SettingsExporter.UnitScale, Single), CType((Yp + (Srednicaf / 2)) * SettingsExporter.UnitScale, Single), CType((Xp + (Srednicaf / 12 * 7)) * SettingsExporter.UnitScale, Single), CType((Yp + (Srednicaf / 2)) * SettingsExporter.UnitScale, Single), Gruboc, ImpositionState.RegistrationColor))


        End If


    End Sub
End Class
End Namespace
