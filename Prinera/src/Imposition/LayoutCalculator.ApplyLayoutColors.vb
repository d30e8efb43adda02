' Fills the shared 16-entry ColorPalette and the ImpositionState watermark fields for the layout
' chosen by d, and fixes CurrentMode and ColumnCount. The palette is first reset to a default in
' which eight colors each cover two consecutive indices, so later branches only override it. Which
' watermark image path and color name get stored depends on which of two lookup strings
' ImpositionState.BlankCellText equals and which lookup string d equals, with some cases narrowed
' further by checkboxes on Form_Glowna. The blocks run in sequence and each later block overwrites
' what an earlier one set: the two BlankCellText blocks, then the BI_StronyPowielone block, then
' the three-checkbox block, then the closing StackIndex rules. Nothing is returned; every result
' lands in module or ImpositionState fields.
Imports App.Geometry

Namespace Imposition
Partial Module LayoutCalculator

    ''' <summary>
    ''' d is compared only against lookup strings, never parsed. When BlankCellText matches neither
    ''' key, or d matches no case, WatermarkImagePath and WatermarkColorName are left as they were.
    ''' The method never clears them, so a value from an earlier call can persist.
    ''' </summary>
    Sub ApplyLayoutColors(ByVal d As String)


        ' Resetting every index 1 to 16 on each call means a palette variant chosen by a previous
        ' call never leaks into this one. Index n gets the color of pair (n+1)\2, e.g. indices 5
        ' and 6 both get YellowGreen, the third pair. Index 0 is never touched here.
        ColorPalette(1) = Drawing.Color.Gold
        ColorPalette(2) = Drawing.Color.Gold
        ColorPalette(3) = Drawing.Color.SkyBlue
        ColorPalette(4) = Drawing.Color.SkyBlue
        ColorPalette(5) = Drawing.Color.YellowGreen
        ColorPalette(6) = Drawing.Color.YellowGreen
        ColorPalette(7) = Drawing.Color.Violet
        ColorPalette(8) = Drawing.Color.Violet
        ColorPalette(9) = Drawing.Color.MediumVioletRed
        ColorPalette(10) = Drawing.Color.MediumVioletRed
        ColorPalette(11) = Drawing.Color.OliveDrab
        ColorPalette(12) = Drawing.Color.OliveDrab
        ColorPalette(13) = Drawing.Color.SteelBlue
        ColorPalette(14) = Drawing.Color.SteelBlue
        ColorPalette(15) = Drawing.Color.Goldenrod
        ColorPalette(16) = Drawing.Color.Goldenrod

        ' LastMessageText is set as soon as BlankCellText matches this key, even if d then matches
        ' none of the cases below.
        If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
            ImpositionState.LastMessageText = StringTable.StringTable.LookupString(79030) & My.Resources.ResourceStrings.skrotMB

            ' Select Case takes the first matching Case only, and each Case expression is a fresh
            ' lookup evaluated in order until one equals d.
            Select Case d
                Case StringTable.StringTable.LookupString(76728)
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(104730)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(104828)
                Case StringTable.StringTable.LookupString(76754)
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(104926)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(104828)
                Case StringTable.StringTable.LookupString(76780)
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(105024)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(104828)
                Case StringTable.StringTable.LookupString(76806)
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(105122)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(104828)
                Case StringTable.StringTable.LookupString(76832)
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(105220)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(105318)
                Case StringTable.StringTable.LookupString(76858)
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(105416)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(105318)
                Case StringTable.StringTable.LookupString(76884)
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(105514)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(105318)
                Case StringTable.StringTable.LookupString(76910)
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(105612)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(105318)
                Case StringTable.StringTable.LookupString(76936)
                    ' The two checkbox tests are separate Ifs, and Or evaluates both operands. If
                    ' one box from each group is checked, the second If runs last and its
                    ' watermark wins. If none of the four is checked, this case changes nothing
                    ' beyond LastMessageText.
                    If My.Forms.Form_Glowna.BI_ZeszytowaAWA.Checked = True Or My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked = True Then
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(105710)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(104828)
                    End If
                    If My.Forms.Form_Glowna.BI_KlejonaAOA.Checked = True Or My.Forms.Form_Glowna.BI_KlejonaANA.Checked = True Then
                        ' This variant moves SteelBlue and Goldenrod up to the third and fourth
                        ' pairs and shifts the rest down, e.g. indices 5 and 6 become SteelBlue
                        ' instead of the default YellowGreen. The three-checkbox block further
                        ' down still replaces it if one of those boxes is checked.
                        ColorPalette(1) = Drawing.Color.Gold
                        ColorPalette(2) = Drawing.Color.Gold
                        ColorPalette(3) = Drawing.Color.SkyBlue
                        ColorPalette(4) = Drawing.Color.SkyBlue
                        ColorPalette(5) = Drawing.Color.SteelBlue
                        ColorPalette(6) = Drawing.Color.SteelBlue
                        ColorPalette(7) = Drawing.Color.Goldenrod
                        ColorPalette(8) = Drawing.Color.Goldenrod
                        ColorPalette(9) = Drawing.Color.YellowGreen
                        ColorPalette(10) = Drawing.Color.YellowGreen
                        ColorPalette(11) = Drawing.Color.Violet
                        ColorPalette(12) = Drawing.Color.Violet
                        ColorPalette(13) = Drawing.Color.MediumVioletRed
                        ColorPalette(14) = Drawing.Color.MediumVioletRed
                        ColorPalette(15) = Drawing.Color.OliveDrab
                        ColorPalette(16) = Drawing.Color.OliveDrab
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(105808)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(104828)
                    End If
                Case StringTable.StringTable.LookupString(104692)
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(105906)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(106004)
                ' Sets the same palette variant as the glued-binding branch above, but
                ' unconditionally for this d. Only the palette order differs from the other cases;
                ' the watermark is set the same way.
                Case StringTable.StringTable.LookupString(76998)
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(106102)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(104828)

                    ColorPalette(1) = Drawing.Color.Gold
                    ColorPalette(2) = Drawing.Color.Gold
                    ColorPalette(3) = Drawing.Color.SkyBlue
                    ColorPalette(4) = Drawing.Color.SkyBlue
                    ColorPalette(5) = Drawing.Color.SteelBlue
                    ColorPalette(6) = Drawing.Color.SteelBlue
                    ColorPalette(7) = Drawing.Color.Goldenrod
                    ColorPalette(8) = Drawing.Color.Goldenrod
                    ColorPalette(9) = Drawing.Color.YellowGreen
                    ColorPalette(10) = Drawing.Color.YellowGreen
                    ColorPalette(11) = Drawing.Color.Violet
                    ColorPalette(12) = Drawing.Color.Violet
                    ColorPalette(13) = Drawing.Color.MediumVioletRed
                    ColorPalette(14) = Drawing.Color.MediumVioletRed
                    ColorPalette(15) = Drawing.Color.OliveDrab
                    ColorPalette(16) = Drawing.Color.OliveDrab
                Case StringTable.StringTable.LookupString(77024)
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(106200)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(105318)
            End Select
        End If
        ' Second key for BlankCellText, with its own set of d values and one shared color name for
        ' all six cases. LastMessageText gets the same text as in the first block.
        If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
            ImpositionState.LastMessageText = StringTable.StringTable.LookupString(79030) & My.Resources.ResourceStrings.skrotMB

            Select Case d
                Case StringTable.StringTable.LookupString(77050)
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(106298)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(106396)
                Case StringTable.StringTable.LookupString(77076)
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(106494)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(106396)
                Case StringTable.StringTable.LookupString(77102)
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(106592)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(106396)
                Case StringTable.StringTable.LookupString(77128)
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(106690)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(106396)
                Case StringTable.StringTable.LookupString(77154)
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(106788)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(106396)
                Case StringTable.StringTable.LookupString(77188)
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(106886)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(106396)
            End Select
        End If

        ' Runs after the Select blocks above, so when this box is checked and d matches one of its
        ' three values, the watermark set earlier is replaced. Every case here uses the same image
        ' path, and only the color name and StackIndex vary with the key.
        If My.Forms.Form_Glowna.BI_StronyPowielone.Checked = True Then
            If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
                Select Case d
                    Case StringTable.StringTable.LookupString(77282)
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(106984)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(107082)
                        ImpositionState.StackIndex = 0
                    Case StringTable.StringTable.LookupString(77304)
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(106984)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(106004)
                        ImpositionState.StackIndex = 0
                    Case StringTable.StringTable.LookupString(77326)
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(106984)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(107180)
                        ImpositionState.StackIndex = 0
                End Select
            End If
            If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
                Select Case d
                    Case StringTable.StringTable.LookupString(77282)
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(106984)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(107278)
                        ImpositionState.StackIndex = 90
                    Case StringTable.StringTable.LookupString(77304)
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(106984)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(107376)
                        ImpositionState.StackIndex = 90
                End Select
            End If
        End If

        ' The checkboxes are combined with Or, so all three are evaluated and any one of them is
        ' enough. The palette becomes alternating pairs, with odd pairs Gold and even pairs
        ' Goldenrod. For example, index 9 is pair 5 and gets Gold, while index 11 is pair 6 and
        ' gets Goldenrod. This replaces any palette set above, including both variants.
        If My.Forms.Form_Glowna.BI_4Powielone.Checked = True Or
             My.Forms.Form_Glowna.BI_KartkiPowieloneK.Checked = True Or
             My.Forms.Form_Glowna.BI_SzytoKlejona4.Checked = True Then
            ColorPalette(1) = Drawing.Color.Gold
            ColorPalette(2) = Drawing.Color.Gold
            ColorPalette(3) = Drawing.Color.Goldenrod
            ColorPalette(4) = Drawing.Color.Goldenrod
            ColorPalette(5) = Drawing.Color.Gold
            ColorPalette(6) = Drawing.Color.Gold
            ColorPalette(7) = Drawing.Color.Goldenrod
            ColorPalette(8) = Drawing.Color.Goldenrod
            ColorPalette(9) = Drawing.Color.Gold
            ColorPalette(10) = Drawing.Color.Gold
            ColorPalette(11) = Drawing.Color.Goldenrod
            ColorPalette(12) = Drawing.Color.Goldenrod
            ColorPalette(13) = Drawing.Color.Gold
            ColorPalette(14) = Drawing.Color.Gold
            ColorPalette(15) = Drawing.Color.Goldenrod
            ColorPalette(16) = Drawing.Color.Goldenrod
            ' Uses the same d values as the BI_StronyPowielone block. If that box is also checked,
            ' these assignments run later and decide the watermark.
            If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
                Select Case d
                    Case StringTable.StringTable.LookupString(77282)
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(107474)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(105318)
                        ImpositionState.StackIndex = 0
                    Case StringTable.StringTable.LookupString(77304)
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(107572)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(104828)
                        ImpositionState.StackIndex = 0
                    Case StringTable.StringTable.LookupString(77326)
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(107670)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(106004)
                        ImpositionState.StackIndex = 0
                End Select
            End If
            ' As in the block above, the image path follows d while the color name follows both d
            ' and the key.
            If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
                Select Case d
                    Case StringTable.StringTable.LookupString(77282)
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(107474)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(106396)
                        ImpositionState.StackIndex = 90
                    Case StringTable.StringTable.LookupString(77304)
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(107572)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(107768)
                        ImpositionState.StackIndex = 90
                    Case StringTable.StringTable.LookupString(77326)
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(107866)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(107376)
                        ImpositionState.StackIndex = 0
                End Select
            End If
        End If

        ' These two values are fixed for every d and every checkbox state.
        CurrentMode = 4
        ColumnCount = 2
        ' These checks run after every branch above. When BlankCellText equals either key, the
        ' StackIndex it ends with is decided here, 0 for the first key and 90 for the second,
        ' apart from the exception below. When it equals neither key, StackIndex keeps whatever it
        ' held before the call.
        If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
            ImpositionState.StackIndex = 0
        End If
        If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
            ImpositionState.StackIndex = 90
        End If

        ' And evaluates both comparisons. For example, with BlankCellText equal to lookup 6392 and
        ' d equal to lookup 77154, the line above first sets 0 and this line then sets 90. That d
        ' is a Case only in the second-key block, so under this key it leaves the watermark fields
        ' untouched.
        If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) And d = StringTable.StringTable.LookupString(77154) Then
            ImpositionState.StackIndex = 90
        End If

    End Sub


End Module
End Namespace
