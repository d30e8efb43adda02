' Two routines pick the print palette and the cover watermark files for a layout key and leave
' them in shared state. They write slots 1 to 12 of ColorPalette, the watermark image and colour
' file names and StackIndex on App.Geometry.ImpositionState, and finally CurrentMode and
' ColumnCount. SetBasicPalette writes only slots 1 and 2 and ends in mode 1 with one column.
' ApplyNamedPalette rewrites all twelve slots and ends in mode 3 with two columns and StackIndex
' 90. Its choices run in stages: key cases first, then the duplicated-pages checkbox, then a
' three-checkbox group, and each later stage overwrites what an earlier one set.
Namespace Imposition
Partial Module LayoutCalculator
    ''' <summary>
    ''' Slots 3 to 12 are not touched here, so colours left by an earlier ApplyNamedPalette call
    ''' stay in place. Watermark names and StackIndex change only when both BlankCellText and
    ''' layoutKey match one of the listed pairs; otherwise they keep their previous values.
    ''' </summary>
    Public Sub SetBasicPalette(ByVal layoutKey As String)
        ColorPalette(1) = Color.Gold
        ColorPalette(2) = Color.Gold
        ' At most one of the two BlankCellText blocks can run, because the text cannot equal both
        ' values. They differ in StackIndex (90 here, 0 below) and in the colour file name.
        If App.Geometry.ImpositionState.BlankCellText = "SobieAG" Then
            Select Case layoutKey
                Case "LIC_N_OLSTY_2"
                    App.Geometry.ImpositionState.StackIndex = 90
                    App.Geometry.ImpositionState.WatermarkImagePath = "sygnatur_udzial.png"
                    App.Geometry.ImpositionState.WatermarkColorName = "okladkaaaa.png"
                Case "LIC_N_OLSTY_4a3"
                    App.Geometry.ImpositionState.StackIndex = 90
                    App.Geometry.ImpositionState.WatermarkImagePath = "sygnatur_udzial.png"
                    App.Geometry.ImpositionState.WatermarkColorName = "okladka.png"

            End Select
        End If
        ' For the same keys, this block gives StackIndex 0 and the A4-named colour files, instead
        ' of 90 and the plain names set above.
        If App.Geometry.ImpositionState.BlankCellText = "SobieA" Then
            Select Case layoutKey
                Case "LIC_N_OLSTY_2"
                    App.Geometry.ImpositionState.StackIndex = 0
                    App.Geometry.ImpositionState.WatermarkImagePath = "sygnatur_udzial.png"
                    App.Geometry.ImpositionState.WatermarkColorName = "okladkaA4_0.png"
                Case "LIC_N_OLSTY_4a3"
                    App.Geometry.ImpositionState.StackIndex = 0
                    App.Geometry.ImpositionState.WatermarkImagePath = "sygnatur_udzial.png"
                    App.Geometry.ImpositionState.WatermarkColorName = "okladkaA4.png"

            End Select
        End If
        ' These are set on every call, even when no branch above matched.
        CurrentMode = 1
        ColumnCount = 1
    End Sub
    ''' <summary>
    ''' The defaults pair adjacent slots: 1 and 2 are Gold, 3 and 4 are SkyBlue, and so on. This
    ''' gives six colours over twelve slots.
    ''' </summary>
    Public Sub ApplyNamedPalette(ByVal layoutKey As String)
        ColorPalette(1) = Color.Gold
        ColorPalette(2) = Color.Gold
        ColorPalette(3) = Color.SkyBlue
        ColorPalette(4) = Color.SkyBlue
        ColorPalette(5) = Color.YellowGreen
        ColorPalette(6) = Color.YellowGreen
        ColorPalette(7) = Color.OliveDrab
        ColorPalette(8) = Color.OliveDrab
        ColorPalette(9) = Color.SteelBlue
        ColorPalette(10) = Color.SteelBlue
        ColorPalette(11) = Color.Goldenrod
        ColorPalette(12) = Color.Goldenrod
        ' Any layoutKey not listed here leaves both watermark fields as they were before the call.
        Select Case layoutKey
            Case "LIC_N_0_Polaroidy"
                App.Geometry.ImpositionState.WatermarkImagePath = "sygnatur_cover.png"
                App.Geometry.ImpositionState.WatermarkColorName = "okladka.png"
            Case "LIC_N_Foto_0"
                App.Geometry.ImpositionState.WatermarkImagePath = "sygnatur_cover_4.png"
                App.Geometry.ImpositionState.WatermarkColorName = "okladka4.png"
            Case "LIC_N_Polaroidy_5"
                App.Geometry.ImpositionState.WatermarkImagePath = "sygnatur_cover_2.png"
                App.Geometry.ImpositionState.WatermarkColorName = "okladka.png"
            Case "LIC_N_FotoL_O10"
                App.Geometry.ImpositionState.WatermarkImagePath = "sygnatur_cover_4.png"
                App.Geometry.ImpositionState.WatermarkColorName = "okladka4.png"
            Case "LIC_N_SamoklejPc_1"
                App.Geometry.ImpositionState.WatermarkImagePath = "sygnatur_cover_2.png"
                App.Geometry.ImpositionState.WatermarkColorName = "okladka4.png"
            Case "LIC_N_FotoL_O12"
                ' The two checkbox blocks run in sequence. If both are checked, the second one's
                ' palette and image path win. If neither is checked, the palette keeps the
                ' defaults above, and WatermarkImagePath keeps its value from before the call;
                ' only the colour name below is set.
                If My.Forms.Form_Glowna.BI_KlejonaAOA.Checked Then
                    ColorPalette(1) = Color.Gold
                    ColorPalette(2) = Color.Gold
                    ColorPalette(3) = Color.Goldenrod
                    ColorPalette(4) = Color.Goldenrod
                    ColorPalette(5) = Color.SkyBlue
                    ColorPalette(6) = Color.SkyBlue
                    ColorPalette(7) = Color.SteelBlue
                    ColorPalette(8) = Color.SteelBlue
                    ColorPalette(9) = Color.YellowGreen
                    ColorPalette(10) = Color.YellowGreen
                    ColorPalette(11) = Color.OliveDrab
                    ColorPalette(12) = Color.OliveDrab
                    App.Geometry.ImpositionState.WatermarkImagePath = "sygnatur_cover_3.png"
                End If
                ' This palette is identical to the defaults written at the start, so in effect
                ' this branch only changes the image path.
                If My.Forms.Form_Glowna.BI_ZeszytowaAWA.Checked Then
                    ColorPalette(1) = Color.Gold
                    ColorPalette(2) = Color.Gold
                    ColorPalette(3) = Color.SkyBlue
                    ColorPalette(4) = Color.SkyBlue
                    ColorPalette(5) = Color.YellowGreen
                    ColorPalette(6) = Color.YellowGreen
                    ColorPalette(7) = Color.OliveDrab
                    ColorPalette(8) = Color.OliveDrab
                    ColorPalette(9) = Color.SteelBlue
                    ColorPalette(10) = Color.SteelBlue
                    ColorPalette(11) = Color.Goldenrod
                    ColorPalette(12) = Color.Goldenrod
                    App.Geometry.ImpositionState.WatermarkImagePath = "sygnatur_cover_4.png"
                End If
                App.Geometry.ImpositionState.WatermarkColorName = "okladka4.png"
            Case "LIC_N_FotoA_O10"
                ' Same two-checkbox pattern as LIC_N_FotoL_O12, with different image names. The
                ' colour file name below is set whatever the checkboxes say.
                If My.Forms.Form_Glowna.BI_KlejonaAOA.Checked Then
                    ColorPalette(1) = Color.Gold
                    ColorPalette(2) = Color.Gold
                    ColorPalette(3) = Color.Goldenrod
                    ColorPalette(4) = Color.Goldenrod
                    ColorPalette(5) = Color.SkyBlue
                    ColorPalette(6) = Color.SkyBlue
                    ColorPalette(7) = Color.SteelBlue
                    ColorPalette(8) = Color.SteelBlue
                    ColorPalette(9) = Color.YellowGreen
                    ColorPalette(10) = Color.YellowGreen
                    ColorPalette(11) = Color.OliveDrab
                    ColorPalette(12) = Color.OliveDrab
                    App.Geometry.ImpositionState.WatermarkImagePath = "sygnatur_cover_3_4.png"
                End If
                If My.Forms.Form_Glowna.BI_ZeszytowaAWA.Checked Then
                    ColorPalette(1) = Color.Gold
                    ColorPalette(2) = Color.Gold
                    ColorPalette(3) = Color.SkyBlue
                    ColorPalette(4) = Color.SkyBlue
                    ColorPalette(5) = Color.YellowGreen
                    ColorPalette(6) = Color.YellowGreen
                    ColorPalette(7) = Color.OliveDrab
                    ColorPalette(8) = Color.OliveDrab
                    ColorPalette(9) = Color.SteelBlue
                    ColorPalette(10) = Color.SteelBlue
                    ColorPalette(11) = Color.Goldenrod
                    ColorPalette(12) = Color.Goldenrod
                    App.Geometry.ImpositionState.WatermarkImagePath = "sygnatur_cover_4_4.png"
                End If
                App.Geometry.ImpositionState.WatermarkColorName = "okladka4.png"
        End Select
        ' This runs after the first Select and matches a different set of keys, so the two never
        ' compete for the same key. Nothing here runs unless the checkbox is checked.
        If My.Forms.Form_Glowna.BI_StronyPowielone.Checked Then
            Select Case layoutKey
                Case "LIC_N_Polaroidy_Powielone"
                    App.Geometry.ImpositionState.WatermarkImagePath = "sygnatur_cover_2_powielone.png"
                    App.Geometry.ImpositionState.WatermarkColorName = "okladkapowielona.png"
                Case "LIC_N_FotoL_OP_4"
                    App.Geometry.ImpositionState.WatermarkImagePath = "sygnatur_cover_2_powielone.png"
                    App.Geometry.ImpositionState.WatermarkColorName = "okladka4.png"
                Case "LIC_N_Folder_4poziome"
                    App.Geometry.ImpositionState.WatermarkImagePath = "sygnatur_cover_2_powielone.png"
                    App.Geometry.ImpositionState.WatermarkColorName = "okladka_digital_sam.png"
            End Select
        End If
        ' Or evaluates all three checkboxes, and any one being checked is enough. This block
        ' ignores layoutKey and overwrites every palette slot and both watermark names chosen
        ' earlier. Pairs alternate Gold and Goldenrod: slots 1 and 2 are Gold, 3 and 4 are
        ' Goldenrod, 5 and 6 are Gold again.
        If My.Forms.Form_Glowna.BI_4Powielone.Checked Or My.Forms.Form_Glowna.BI_KartkiPowieloneK.Checked Or My.Forms.Form_Glowna.BI_SzytoKlejona4.Checked Then
            ColorPalette(1) = Color.Gold
            ColorPalette(2) = Color.Gold
            ColorPalette(3) = Color.Goldenrod
            ColorPalette(4) = Color.Goldenrod
            ColorPalette(5) = Color.Gold
            ColorPalette(6) = Color.Gold
            ColorPalette(7) = Color.Goldenrod
            ColorPalette(8) = Color.Goldenrod
            ColorPalette(9) = Color.Gold
            ColorPalette(10) = Color.Gold
            ColorPalette(11) = Color.Goldenrod
            ColorPalette(12) = Color.Goldenrod
            App.Geometry.ImpositionState.WatermarkImagePath = "sygnatur_cover3_4Powielone.png"
            App.Geometry.ImpositionState.WatermarkColorName = "okladka4.png"
        End If
        ' These are assigned on every exit. The StackIndex of 90 therefore replaces whatever
        ' SetBasicPalette left, including its 0 for the SobieA case.
        CurrentMode = 3
        ColumnCount = 2
        App.Geometry.ImpositionState.StackIndex = 90
    End Sub

End Module
End Namespace
