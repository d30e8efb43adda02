' Records where a simulated page lands on the imposed sheet once it is rotated. A DynamicPDF
' Rectangle is sized from the imported page area. When no area is given, it is sized from the main
' form's net size plus margins, scaled by the export unit scale. After the rectangle is turned to
' the requested angle, its left, right, top and bottom edges are stored in four shared layout
' arrays indexed by column, row and zero-based sheet side.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Strona_arkusza is treated as one-based and reduced by one for the third array index. Angles
    ''' other than 0, 90, 180 and 270 build the rectangle but store nothing.
    ''' </summary>
    Sub Oblicz_polozenie_symylacjiM(ByVal ipa As ceTe.DynamicPDF.Merger.ImportedPageArea, ByVal wiersz As Integer, ByVal kolumna As Integer, ByVal Obrot_sym As Integer, ByVal Strona_arkusza As Integer)
        Dim iar As Rectangle
        Dim DeltaX As Single
        Dim DeltaY As Single

        If ipa Is Nothing = True Then
            ' Width is the net horizontal size plus the two side margins, and height is the top
            ' and bottom margins plus the net vertical size.
            iar = New Rectangle(_pageAnchorX, _pageAnchorY, CType(Form_Glowna.NUD_HNetto_m.Value + Form_Glowna.NUD_Sw_m.Value + Form_Glowna.NUD_Sz_m.Value, Single) * SettingsExport.SettingsExporter.UnitScale, CType(Form_Glowna.NUD_Sg_m.Value + Form_Glowna.NUD_Sd_m.Value + Form_Glowna.NUD_VNetto_m.Value, Single) * SettingsExport.SettingsExporter.UnitScale, Category1Color, Category1Color, 0.0!)
            CType(iar, RotatingPageElement).Angle() = Obrot_sym
        Else
            iar = New Rectangle(_pageAnchorX, _pageAnchorY, ipa.Width, ipa.Height, 0.0!, Category1Color)
            CType(iar, RotatingPageElement).Angle() = Obrot_sym
        End If

        If Obrot_sym = 0 Then
            DeltaX = 0
            DeltaY = 0

            ' Values holds the left edge, Weights the right, Deltas the top and Limits the bottom;
            ' unrotated, the box starts at the anchor.
            Imposition.LayoutCalculator.PositionValues(kolumna, wiersz, Strona_arkusza - 1) = iar.X + DeltaX
            Imposition.LayoutCalculator.PositionWeights(kolumna, wiersz, Strona_arkusza - 1) = iar.X + iar.Width + DeltaX
            Imposition.LayoutCalculator.PositionDeltas(kolumna, wiersz, Strona_arkusza - 1) = iar.Y + DeltaY
            Imposition.LayoutCalculator.PositionLimits(kolumna, wiersz, Strona_arkusza - 1) = iar.Y + CType(iar, RotatingPageElement).Height + DeltaY

        End If


        ' The box extends left of and above the anchor: with anchor (10, 20), width 100 and height
        ' 50, it spans x -90 to 10 and y -30 to 20.
        If Obrot_sym = 180 Then
            DeltaX = -iar.Width
            DeltaY = -CType(iar, RotatingPageElement).Height
            Imposition.LayoutCalculator.PositionValues(kolumna, wiersz, Strona_arkusza - 1) = iar.X + DeltaX
            Imposition.LayoutCalculator.PositionWeights(kolumna, wiersz, Strona_arkusza - 1) = iar.X + iar.Width + DeltaX
            Imposition.LayoutCalculator.PositionDeltas(kolumna, wiersz, Strona_arkusza - 1) = iar.Y + DeltaY
            Imposition.LayoutCalculator.PositionLimits(kolumna, wiersz, Strona_arkusza - 1) = iar.Y + CType(iar, RotatingPageElement).Height + DeltaY
        End If

        ' A quarter turn swaps the extents, so the same rectangle spans x -40 to 10 and y 20 to
        ' 120.
        If Obrot_sym = 90 Then
            DeltaX = -CType(iar, RotatingPageElement).Height
            DeltaY = 0

            Imposition.LayoutCalculator.PositionValues(kolumna, wiersz, Strona_arkusza - 1) = iar.X + DeltaX
            Imposition.LayoutCalculator.PositionWeights(kolumna, wiersz, Strona_arkusza - 1) = iar.X + CType(iar, RotatingPageElement).Height + DeltaX
            Imposition.LayoutCalculator.PositionDeltas(kolumna, wiersz, Strona_arkusza - 1) = iar.Y + DeltaY
            Imposition.LayoutCalculator.PositionLimits(kolumna, wiersz, Strona_arkusza - 1) = iar.Y + iar.Width + DeltaY
        End If

        ' The box lies right of the anchor and above it, Height across and Width up.
        If Obrot_sym = 270 Then
            DeltaX = 0
            DeltaY = -iar.Width
            Imposition.LayoutCalculator.PositionValues(kolumna, wiersz, Strona_arkusza - 1) = iar.X + DeltaX
            Imposition.LayoutCalculator.PositionWeights(kolumna, wiersz, Strona_arkusza - 1) = iar.X + CType(iar, RotatingPageElement).Height + DeltaX
            Imposition.LayoutCalculator.PositionDeltas(kolumna, wiersz, Strona_arkusza - 1) = iar.Y + DeltaY
            Imposition.LayoutCalculator.PositionLimits(kolumna, wiersz, Strona_arkusza - 1) = iar.Y + iar.Width + DeltaY
        End If

    End Sub

End Class
End Namespace
