' Draws two kinds of mark rectangles onto ImpositionState.SourcePage: signature stripes (a short
' bar per signature that steps along the spine) and glue strips (a bar centred on a cut line).
' Both routines read their sizes and switches straight from option forms, derive a vertical shift
' from the colour bar placement, and set the shared ImpositionState.StripWidth and StripHeight
' from the guide offsets according to StackIndex. Those two fields stay changed after either call
' returns, so later code sees the values for the current rotation. Positions are worked out in
' layout units and multiplied by SettingsExporter.UnitScale only when each rectangle is added.
Imports App.Geometry
Imports SettingsExport
Imports Imposition

Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

    ''' <summary>
    ''' r picks the stripe's step along the spine, c sets how many steps the cell width is split
    ''' into (c + 2), i is the column and h the row boundary, o chooses the odd-page layout, and GG
    ''' and GD shift the rectangle before scaling.
    ''' </summary>
    Sub DrawSignatureStripe(ByVal r As Integer, ByVal c As Integer, ByVal i As Integer, ByVal h As Integer, ByVal o As Boolean, ByVal color As ceTe.DynamicPDF.Color, ByVal GG As Single, ByVal GD As Single)
        Dim xRect As Single
        Dim yRect As Single
        Dim xTemp As Single
        Dim yTemp As Single
        Dim xx3 As Single
        ' xx3 is a downward shift that applies only when the colour bar is on top alone.
        ' Bottom-only gives a negative value that the clamp below turns into 0. Both on or both
        ' off also leave 0.
        If Not My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value And Not My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value Then xx3 = 0
        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value And Not My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value Then xx3 = SettingsExporter.ColorBarHeightMm + CSng(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
        If Not My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value And My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value Then xx3 = -(SettingsExporter.ColorBarHeightMm + CSng(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value))
        If xx3 < 0 Then xx3 = 0
        If Not My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked Then xx3 = 0

        ' Rotations of 0 and 180 keep the guide offsets as width and height, while 90 and 270 swap
        ' them. Any other StackIndex leaves the previous strip sizes in place.
        If ImpositionState.StackIndex = 0 Or ImpositionState.StackIndex = 180 Then
            ImpositionState.StripWidth = ImpositionState.GuideOffsetG
            ImpositionState.StripHeight = ImpositionState.GuideOffsetH
        End If

        If ImpositionState.StackIndex = 90 Or ImpositionState.StackIndex = 270 Then
            ImpositionState.StripWidth = ImpositionState.GuideOffsetH
            ImpositionState.StripHeight = ImpositionState.GuideOffsetG
        End If


        Dim ex12 As Single
        ' The extra gap from the options form is added to every x position only for 12-page groups
        ' in "Z" mode.
        If LayoutCalculator.GroupSize = 12 And LayoutCalculator.Mode = "Z" Then ex12 = My.Forms.Form_Opcje.NUD_Odstep12.Value Else ex12 = 0

        xTemp = CSng(My.Forms.Znaczniki_Sygnatura.SgUpDown.Value)
        ' A stripe thickness of zero or less draws nothing. The thickness becomes the rectangle's
        ' height and is also used to centre it vertically.
        If xTemp > 0 Then

            If Not My.Forms.Znaczniki_Sygnatura.SB_SygnaturaPolozenieStale.Value Then
                ' In the moving layout each stripe's length is the cell width split into c + 2
                ' equal steps, for example 60 / (4 + 2) = 10.
                yTemp = ImpositionState.StripWidth / (c + 2)
            Else
                yTemp = CSng(My.Forms.Znaczniki_Sygnatura.nud_DlugoscSygnatury.Value)
            End If

            If Not My.Forms.Znaczniki_Sygnatura.SB_SygnaturaPolozenieStale.Value Then
                ' Even pages step left from the cell's right edge by (c + 2 − r) lengths and odd
                ' pages by (r + 1) lengths, so the two walk in opposite directions. With c = 4, r
                ' = 1 and length 10, that is 50 back for even pages and 20 for odd ones.
                If Not o Then
                    'strona parzysta
                    If i > ImpositionState.ProcessedPageCount / 2 Then
                        ' Columns past half the processed page count also get
                        ' SettingsExporter.XPosition. The column exactly at the half falls into
                        ' the branch without it.
                        xRect = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + i * ImpositionState.StripWidth + SettingsExporter.XPosition - ((c + 2) - r) * yTemp + ex12
                    End If
                    If i <= ImpositionState.ProcessedPageCount / 2 Then
                        xRect = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + i * ImpositionState.StripWidth - ((c + 2) - r) * yTemp + ex12
                    End If
                End If
                If o Then
                    'strona nieparzysta
                    If i > ImpositionState.ProcessedPageCount / 2 Then
                        xRect = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + i * ImpositionState.StripWidth + SettingsExporter.XPosition - (r + 1) * yTemp + ex12
                    End If
                    If i <= ImpositionState.ProcessedPageCount / 2 Then
                        xRect = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + i * ImpositionState.StripWidth - (r + 1) * yTemp + ex12
                    End If
                End If
            End If


            If My.Forms.Znaczniki_Sygnatura.SB_SygnaturaPolozenieStale.Value Then
                If Not o Then
                    'strona parzysta
                    If i > ImpositionState.ProcessedPageCount / 2 Then
                        ' In the fixed layout even pages start the stripe at the configured offset
                        ' from the cell's left edge, (i − 1) × width.
                        xRect = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (i - 1) * ImpositionState.StripWidth + CSng(My.Forms.Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value) + SettingsExporter.XPosition + ex12
                    End If
                    If i <= ImpositionState.ProcessedPageCount / 2 Then
                        xRect = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (i - 1) * ImpositionState.StripWidth + CSng(My.Forms.Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value) + ex12
                    End If
                End If
                If o Then
                    'strona nieparzysta
                    If i > ImpositionState.ProcessedPageCount / 2 Then
                        ' Odd pages mirror the even layout: the stripe ends at the configured
                        ' offset from the cell's right edge, i × width, so its length is also
                        ' subtracted.
                        xRect = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + i * ImpositionState.StripWidth - CSng(My.Forms.Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value) - yTemp + SettingsExporter.XPosition + ex12
                    End If
                    If i <= ImpositionState.ProcessedPageCount / 2 Then
                        xRect = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + i * ImpositionState.StripWidth - CSng(My.Forms.Znaczniki_Sygnatura.nud_PoczatekSygnatury.Value) - yTemp + ex12
                    End If
                End If
            End If


            ' Subtracting half the thickness centres the stripe on the row line h × StripHeight.
            ' Rows past half the remaining page count add the full StripHeightLimit.
            If h > ImpositionState.RemainingPageCount / 2 Then yRect = ImpositionState.ComputedBaseOffset + My.Settings.MarginesGorny + SettingsExporter.StripHeightLimit + xx3 + ImpositionState.StripHeight * h - xTemp / 2
            If h < ImpositionState.RemainingPageCount / 2 Then yRect = ImpositionState.ComputedBaseOffset + My.Settings.MarginesGorny + xx3 + ImpositionState.StripHeight * h - xTemp / 2
            ' A row exactly at the midpoint gets half of StripHeightLimit, which splits the gap
            ' between the two halves.
            If h = ImpositionState.RemainingPageCount / 2 Then yRect = ImpositionState.ComputedBaseOffset + My.Settings.MarginesGorny + SettingsExporter.StripHeightLimit / 2 + xx3 + ImpositionState.StripHeight * h - xTemp / 2


            ' The stripe's length is the rectangle's width and its thickness is the height. GG and
            ' GD are added in layout units before scaling.
            ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle((xRect + GG) * SettingsExporter.UnitScale, (yRect + GD) * SettingsExporter.UnitScale, yTemp * SettingsExporter.UnitScale, xTemp * SettingsExporter.UnitScale, 0, color))

        End If

    End Sub

    ''' <summary>
    ''' Draws the glue strip for cut i. r selects the upper (1) or lower (2) strip, and any other r
    ''' leaves the y position at 0. c is an extra x shift.
    ''' </summary>
    Sub DrawGlueStrip(ByVal i As Integer, ByVal r As Integer, c As Single)
        'i - ktore ciecie na arkuszu, r - ktory pasek, c - przesuniecie o ile GG

        Dim PasekKlejowy As Single
        PasekKlejowy = CSng(My.Forms.Znaczniki_Sygnatura.nud_PasekKlejowy.Value)

        ' A glue width of zero or less draws nothing.
        If PasekKlejowy > 0 Then

            Dim GD As Single

            Dim xx3 As Single
            ' Colour bar shift and strip size selection work the same way as in
            ' DrawSignatureStripe.
            If Not My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value And Not My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value Then xx3 = 0
            If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value And Not My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value Then xx3 = SettingsExporter.ColorBarHeightMm + CSng(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
            If Not My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value And My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value Then xx3 = -(SettingsExporter.ColorBarHeightMm + CSng(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value))
            If xx3 < 0 Then xx3 = 0
            If Not My.Forms.Form_Glowna.ButtonX_ZnacznikiPaski.Checked Then xx3 = 0
            If ImpositionState.StackIndex = 0 Or ImpositionState.StackIndex = 180 Then
                ImpositionState.StripWidth = ImpositionState.GuideOffsetG
                ImpositionState.StripHeight = ImpositionState.GuideOffsetH
            End If

            If ImpositionState.StackIndex = 90 Or ImpositionState.StackIndex = 270 Then
                ImpositionState.StripWidth = ImpositionState.GuideOffsetH
                ImpositionState.StripHeight = ImpositionState.GuideOffsetG
            End If


            ' The glue strip is one strip height tall.
            GD = ImpositionState.StripHeight

            Dim xTemp As Single
            ' Subtracting half the glue width centres the strip on the cut line i × StripWidth.
            ' For example, a width of 6 starts 3 units before the line.
            If i > ImpositionState.ProcessedPageCount / 2 Then xTemp = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + i * ImpositionState.StripWidth + SettingsExporter.XPosition - PasekKlejowy / 2
            If i < ImpositionState.ProcessedPageCount / 2 Then xTemp = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + i * ImpositionState.StripWidth - PasekKlejowy / 2
            ' At the exact midpoint column only half of XPosition is added, which places the strip
            ' between the two halves.
            If i = ImpositionState.ProcessedPageCount / 2 Then xTemp = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + i * ImpositionState.StripWidth + SettingsExporter.XPosition / 2 - PasekKlejowy / 2

            Dim yTemp As Single
            ' For r = 1 the StripHeightLimit terms cancel, leaving the strip one height above the
            ' base. r = 2 keeps the subtraction and goes a further height up.
            If r = 1 Then yTemp = ImpositionState.PaperHeightAdjust - SettingsExporter.StripHeightLimit + My.Settings.MarginesGorny - GD * r - ImpositionState.ExtraOffsetTop + xx3 + SettingsExporter.StripHeightLimit
            If r = 2 Then yTemp = ImpositionState.PaperHeightAdjust - SettingsExporter.StripHeightLimit + My.Settings.MarginesGorny - GD * r - ImpositionState.ExtraOffsetTop + xx3

            ' The fill comes from the cmykWhite value held on Form_PasekWykonaj.
            ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle((xTemp + c) * SettingsExporter.UnitScale, yTemp * SettingsExporter.UnitScale, PasekKlejowy * SettingsExporter.UnitScale, GD * SettingsExporter.UnitScale, 0, My.Forms.Form_PasekWykonaj.cmykWhite))

        End If

    End Sub

End Module
End Namespace
