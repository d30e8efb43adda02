' Picks the cover colouring and watermark for the current imposition layout from three inputs: the
' layoutCode argument, ImpositionState.BlankCellText and several check boxes on Form_Glowna. Its
' only output is shared module and ImpositionState fields: the eight ColorPalette slots,
' WatermarkImagePath, WatermarkColorName, StackIndex, CurrentMode and ColumnCount. It first writes
' a default palette, then runs four condition blocks in a fixed order, and every block writes the
' same fields. A later block that matches therefore overwrites what an earlier one set. Strings
' are fetched from StringTable by number and compared with plain equality, so matching depends on
' the exact text the table returns.
Imports App.Geometry

Namespace Imposition

Partial Module LayoutCalculator

    ''' <summary>
    ''' layoutCode is only compared against looked-up strings and is never changed. A code that
    ''' matches no case in any block leaves the watermark fields and StackIndex as they were before
    ''' the call. Because the method reads Form_Glowna check boxes directly, the same layoutCode can
    ''' give different results depending on the form's state when it is called.
    ''' </summary>
    Public Sub ApplyCoverStyle(ByVal layoutCode As String)
        ' Writes the default palette order to slots 1 to 8, in pairs: Gold, SkyBlue, SteelBlue,
        ' Goldenrod. Any branch that wants a different order must overwrite all eight slots. No
        ' other slot is written anywhere in this method.
        ColorPalette(1) = Color.Gold
        ColorPalette(2) = Color.Gold
        ColorPalette(3) = Color.SkyBlue
        ColorPalette(4) = Color.SkyBlue
        ColorPalette(5) = Color.SteelBlue
        ColorPalette(6) = Color.SteelBlue
        ColorPalette(7) = Color.Goldenrod
        ColorPalette(8) = Color.Goldenrod

        ' The first two blocks are keyed on BlankCellText. Every assignment under this value sets
        ' StackIndex to 90, and every assignment under the other value sets it to 0, so StackIndex
        ' follows BlankCellText rather than layoutCode. If BlankCellText matches neither lookup,
        ' both blocks are skipped.
        If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
            ' Select Case runs only the first case whose string equals layoutCode. In the four
            ' simple cases, the layout code picks the image path, and pairs of codes share a
            ' colour name. For example, the codes at 76214 and 76232 both use the colour at 108274
            ' but different images.
            Select Case layoutCode
                Case StringTable.StringTable.LookupString(76214)
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(108224)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(108274)
                    ImpositionState.StackIndex = 90
                Case StringTable.StringTable.LookupString(76232)
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(108324)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(108274)
                    ImpositionState.StackIndex = 90
                Case StringTable.StringTable.LookupString(76250)
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(108374)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(108424)
                    ImpositionState.StackIndex = 90
                Case StringTable.StringTable.LookupString(76268)
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(108474)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(108424)
                    ImpositionState.StackIndex = 90
                ' In each of the four compound cases, the case sets the watermark colour name,
                ' which is the same in both inner branches. The check-box group decides the
                ' palette order and, for most codes, the image path.
                Case StringTable.StringTable.LookupString(76286)
                    ' Uses the non-short-circuit Or, so both check boxes are always read. When
                    ' this group matches, the palette switches to the alternate order Gold,
                    ' Goldenrod, SkyBlue, SteelBlue. If neither group below matches either, the
                    ' palette stays at the default and no watermark field or StackIndex is touched
                    ' for this code.
                    If Form_Glowna.BI_KlejonaAOA.Checked = True Or Form_Glowna.BI_KlejonaANA.Checked = True Then
                        ColorPalette(1) = Color.Gold
                        ColorPalette(2) = Color.Gold
                        ColorPalette(3) = Color.Goldenrod
                        ColorPalette(4) = Color.Goldenrod
                        ColorPalette(5) = Color.SkyBlue
                        ColorPalette(6) = Color.SkyBlue
                        ColorPalette(7) = Color.SteelBlue
                        ColorPalette(8) = Color.SteelBlue
                        ImpositionState.StackIndex = 90
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(108524)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(108574)
                    End If
                    ' This second If runs even if the first one matched. If both check-box groups
                    ' are on, this branch wins: it restores the default palette order and replaces
                    ' the image path. For example, with BI_KlejonaAOA and BI_ZeszytowaAWA both
                    ' checked, the image path ends as the string at 108624, not 108524.
                    If Form_Glowna.BI_ZeszytowaAWA.Checked = True Or Form_Glowna.BI_ZeszytowaANA.Checked = True Then
                        ColorPalette(1) = Color.Gold
                        ColorPalette(2) = Color.Gold
                        ColorPalette(3) = Color.SkyBlue
                        ColorPalette(4) = Color.SkyBlue
                        ColorPalette(5) = Color.SteelBlue
                        ColorPalette(6) = Color.SteelBlue
                        ColorPalette(7) = Color.Goldenrod
                        ColorPalette(8) = Color.Goldenrod
                        ImpositionState.StackIndex = 90
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(108624)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(108574)
                    End If
                ' Same two-branch layout as the case above. Only the looked-up image and colour
                ' strings differ.
                Case StringTable.StringTable.LookupString(76330)
                    If Form_Glowna.BI_KlejonaAOA.Checked = True Or Form_Glowna.BI_KlejonaANA.Checked = True Then
                        ColorPalette(1) = Color.Gold
                        ColorPalette(2) = Color.Gold
                        ColorPalette(3) = Color.Goldenrod
                        ColorPalette(4) = Color.Goldenrod
                        ColorPalette(5) = Color.SkyBlue
                        ColorPalette(6) = Color.SkyBlue
                        ColorPalette(7) = Color.SteelBlue
                        ColorPalette(8) = Color.SteelBlue
                        ImpositionState.StackIndex = 90
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(108674)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(108724)
                    End If
                    If Form_Glowna.BI_ZeszytowaAWA.Checked = True Or Form_Glowna.BI_ZeszytowaANA.Checked = True Then
                        ColorPalette(1) = Color.Gold
                        ColorPalette(2) = Color.Gold
                        ColorPalette(3) = Color.SkyBlue
                        ColorPalette(4) = Color.SkyBlue
                        ColorPalette(5) = Color.SteelBlue
                        ColorPalette(6) = Color.SteelBlue
                        ColorPalette(7) = Color.Goldenrod
                        ColorPalette(8) = Color.Goldenrod
                        ImpositionState.StackIndex = 90
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(108774)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(108724)
                    End If
                Case StringTable.StringTable.LookupString(76374)
                    If Form_Glowna.BI_KlejonaAOA.Checked = True Or Form_Glowna.BI_KlejonaANA.Checked = True Then
                        ColorPalette(1) = Color.Gold
                        ColorPalette(2) = Color.Gold
                        ColorPalette(3) = Color.Goldenrod
                        ColorPalette(4) = Color.Goldenrod
                        ColorPalette(5) = Color.SkyBlue
                        ColorPalette(6) = Color.SkyBlue
                        ColorPalette(7) = Color.SteelBlue
                        ColorPalette(8) = Color.SteelBlue
                        ImpositionState.StackIndex = 90
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(108824)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(108274)
                    End If
                    If Form_Glowna.BI_ZeszytowaAWA.Checked = True Or Form_Glowna.BI_ZeszytowaANA.Checked = True Then
                        ColorPalette(1) = Color.Gold
                        ColorPalette(2) = Color.Gold
                        ColorPalette(3) = Color.SkyBlue
                        ColorPalette(4) = Color.SkyBlue
                        ColorPalette(5) = Color.SteelBlue
                        ColorPalette(6) = Color.SteelBlue
                        ColorPalette(7) = Color.Goldenrod
                        ColorPalette(8) = Color.Goldenrod
                        ImpositionState.StackIndex = 90
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(108874)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(108274)
                    End If
                ' Within this case the two check-box groups still lead to different image paths,
                ' but the colour name is shared.
                Case StringTable.StringTable.LookupString(76416)
                    If Form_Glowna.BI_KlejonaAOA.Checked = True Or Form_Glowna.BI_KlejonaANA.Checked = True Then
                        ColorPalette(1) = Color.Gold
                        ColorPalette(2) = Color.Gold
                        ColorPalette(3) = Color.Goldenrod
                        ColorPalette(4) = Color.Goldenrod
                        ColorPalette(5) = Color.SkyBlue
                        ColorPalette(6) = Color.SkyBlue
                        ColorPalette(7) = Color.SteelBlue
                        ColorPalette(8) = Color.SteelBlue
                        ImpositionState.StackIndex = 90
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(108924)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(108424)
                    End If
                    If Form_Glowna.BI_ZeszytowaAWA.Checked = True Or Form_Glowna.BI_ZeszytowaANA.Checked = True Then
                        ColorPalette(1) = Color.Gold
                        ColorPalette(2) = Color.Gold
                        ColorPalette(3) = Color.SkyBlue
                        ColorPalette(4) = Color.SkyBlue
                        ColorPalette(5) = Color.SteelBlue
                        ColorPalette(6) = Color.SteelBlue
                        ColorPalette(7) = Color.Goldenrod
                        ColorPalette(8) = Color.Goldenrod
                        ImpositionState.StackIndex = 90
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(108874)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(108424)
                    End If
            End Select
        End If

        ' This is the block for the second BlankCellText value. Every branch here writes
        ' StackIndex 0, while its palette choices mirror the first block.
        If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
            Select Case layoutCode
                ' The four simple cases here leave the palette at the default. Only the watermark
                ' strings and StackIndex change.
                Case StringTable.StringTable.LookupString(76458)
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(108974)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(109024)
                    ImpositionState.StackIndex = 0
                Case StringTable.StringTable.LookupString(76476)
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(108924)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(109024)
                    ImpositionState.StackIndex = 0
                Case StringTable.StringTable.LookupString(76494)
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(108824)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(109074)
                    ImpositionState.StackIndex = 0
                Case StringTable.StringTable.LookupString(76512)
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(109124)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(109074)
                    ImpositionState.StackIndex = 0
                ' Both inner branches of this case share the colour name at 109224. The check-box
                ' groups choose the palette order and the image path, and the second group wins
                ' when both are on.
                Case StringTable.StringTable.LookupString(76530)
                    If Form_Glowna.BI_KlejonaAOA.Checked = True Or Form_Glowna.BI_KlejonaANA.Checked = True Then
                        ColorPalette(1) = Color.Gold
                        ColorPalette(2) = Color.Gold
                        ColorPalette(3) = Color.Goldenrod
                        ColorPalette(4) = Color.Goldenrod
                        ColorPalette(5) = Color.SkyBlue
                        ColorPalette(6) = Color.SkyBlue
                        ColorPalette(7) = Color.SteelBlue
                        ColorPalette(8) = Color.SteelBlue
                        ImpositionState.StackIndex = 0
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(109174)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(109224)
                    End If
                    If Form_Glowna.BI_ZeszytowaAWA.Checked = True Or Form_Glowna.BI_ZeszytowaANA.Checked = True Then
                        ColorPalette(1) = Color.Gold
                        ColorPalette(2) = Color.Gold
                        ColorPalette(3) = Color.SkyBlue
                        ColorPalette(4) = Color.SkyBlue
                        ColorPalette(5) = Color.SteelBlue
                        ColorPalette(6) = Color.SteelBlue
                        ColorPalette(7) = Color.Goldenrod
                        ColorPalette(8) = Color.Goldenrod
                        ImpositionState.StackIndex = 0
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(109274)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(109224)
                    End If
                Case StringTable.StringTable.LookupString(76574)
                    If Form_Glowna.BI_KlejonaAOA.Checked = True Or Form_Glowna.BI_KlejonaANA.Checked = True Then
                        ColorPalette(1) = Color.Gold
                        ColorPalette(2) = Color.Gold
                        ColorPalette(3) = Color.Goldenrod
                        ColorPalette(4) = Color.Goldenrod
                        ColorPalette(5) = Color.SkyBlue
                        ColorPalette(6) = Color.SkyBlue
                        ColorPalette(7) = Color.SteelBlue
                        ColorPalette(8) = Color.SteelBlue
                        ImpositionState.StackIndex = 0
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(109324)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(109374)
                    End If
                    If Form_Glowna.BI_ZeszytowaAWA.Checked = True Or Form_Glowna.BI_ZeszytowaANA.Checked = True Then
                        ColorPalette(1) = Color.Gold
                        ColorPalette(2) = Color.Gold
                        ColorPalette(3) = Color.SkyBlue
                        ColorPalette(4) = Color.SkyBlue
                        ColorPalette(5) = Color.SteelBlue
                        ColorPalette(6) = Color.SteelBlue
                        ColorPalette(7) = Color.Goldenrod
                        ColorPalette(8) = Color.Goldenrod
                        ImpositionState.StackIndex = 0
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(109424)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(109374)
                    End If
                ' The same layout code also appears in the first block. Which branch runs depends
                ' only on BlankCellText. Here it always forces the alternate palette order,
                ' whatever the check boxes say, and reuses the image path at 108474 with a
                ' different colour name than the first block gives.
                Case StringTable.StringTable.LookupString(76268)
                    ColorPalette(1) = Color.Gold
                    ColorPalette(2) = Color.Gold
                    ColorPalette(3) = Color.Goldenrod
                    ColorPalette(4) = Color.Goldenrod
                    ColorPalette(5) = Color.SkyBlue
                    ColorPalette(6) = Color.SkyBlue
                    ColorPalette(7) = Color.SteelBlue
                    ColorPalette(8) = Color.SteelBlue
                    ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(108474)
                    ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(109024)
                    ImpositionState.StackIndex = 0
            End Select
        End If

        ' Runs after the first two blocks. For the codes listed here, it replaces any watermark
        ' and StackIndex those blocks set. It never changes the palette, so the palette stays as
        ' the earlier code left it.
        If Form_Glowna.BI_StronyPowielone.Checked = True Then
            ' Every case in this block uses the same image path, at 109474. Only the colour name
            ' varies with the layout code.
            If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
                Select Case layoutCode
                    Case StringTable.StringTable.LookupString(77282)
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(109474)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(109524)
                        ImpositionState.StackIndex = 90
                    Case StringTable.StringTable.LookupString(77304)
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(109474)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(108574)
                        ImpositionState.StackIndex = 90
                    Case StringTable.StringTable.LookupString(77326)
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(109474)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(108274)
                        ImpositionState.StackIndex = 90
                    ' The codes at 101782 and 102320 are handled only under this BlankCellText
                    ' value. Under the other value they match no case, so their watermark fields
                    ' keep any earlier values.
                    Case StringTable.StringTable.LookupString(101782)
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(109474)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(108424)
                        ImpositionState.StackIndex = 90
                    Case StringTable.StringTable.LookupString(102320)
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(109474)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(109574)
                        ImpositionState.StackIndex = 90
                End Select
            End If
            ' Only three codes are handled for this BlankCellText value. StackIndex is set to 0 in
            ' each of them, matching the pattern of the second block.
            If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
                Select Case layoutCode
                    Case StringTable.StringTable.LookupString(77282)
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(109474)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(109624)
                        ImpositionState.StackIndex = 0
                    Case StringTable.StringTable.LookupString(77304)
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(109474)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(109374)
                        ImpositionState.StackIndex = 0
                    Case StringTable.StringTable.LookupString(77326)
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(109474)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(109674)
                        ImpositionState.StackIndex = 0
                End Select
            End If
        End If

        ' This is the last condition block, so when it applies its values override every earlier
        ' block. For example, if BI_StronyPowielone and BI_4Powielone are both checked and
        ' layoutCode matches the string at 77282, the image path ends as the string at 109724, not
        ' 109474.
        If Form_Glowna.BI_4Powielone.Checked = True Or Form_Glowna.BI_KartkiPowieloneK.Checked = True Or Form_Glowna.BI_SzytoKlejona4.Checked = True Then
            ' Written as soon as any of the three check boxes is on, before layoutCode is tested.
            ' Even a code that matches no case below ends with this two-colour palette, Gold and
            ' Goldenrod alternating in pairs. Slots 5 to 8 repeat slots 1 to 4.
            ColorPalette(1) = Color.Gold
            ColorPalette(2) = Color.Gold
            ColorPalette(3) = Color.Goldenrod
            ColorPalette(4) = Color.Goldenrod
            ColorPalette(5) = Color.Gold
            ColorPalette(6) = Color.Gold
            ColorPalette(7) = Color.Goldenrod
            ColorPalette(8) = Color.Goldenrod

            ' Each case tests BlankCellText itself rather than sitting inside an outer test. When
            ' BlankCellText matches neither value, only the palette above changes.
            Select Case layoutCode
                Case StringTable.StringTable.LookupString(77282)
                    ' For the codes at 77282 and 77304, both BlankCellText values share one image
                    ' path. Only the colour name and StackIndex differ.
                    If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(109724)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(108274)
                        ImpositionState.StackIndex = 90
                    End If
                    If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(109724)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(109074)
                        ImpositionState.StackIndex = 0
                    End If
                Case StringTable.StringTable.LookupString(77304)
                    If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(109774)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(108424)
                        ImpositionState.StackIndex = 90
                    End If
                    If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(109774)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(109024)
                        ImpositionState.StackIndex = 0
                    End If
                ' This is the only case in this block where the two BlankCellText values select
                ' different image paths: 109824 versus 109874.
                Case StringTable.StringTable.LookupString(77326)
                    If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(109824)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(108574)
                        ImpositionState.StackIndex = 90
                    End If
                    If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
                        ImpositionState.WatermarkImagePath = StringTable.StringTable.LookupString(109874)
                        ImpositionState.WatermarkColorName = StringTable.StringTable.LookupString(109224)
                        ImpositionState.StackIndex = 0
                    End If
            End Select
        End If

        ' These two fields are set on every call, after all branching and whatever matched above.
        ' Code that reads CurrentMode or ColumnCount after this method will see 2 for both.
        CurrentMode = 2
        ColumnCount = 2
    End Sub

End Module

End Namespace
