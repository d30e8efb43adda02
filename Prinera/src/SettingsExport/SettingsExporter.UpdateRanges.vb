' Recomputes, from the sheet layout, the enabled formats and their sizes in SheetData, a value
' read from Form_Glowna and several margin offsets, a horizontal and a vertical total for each of
' formats 1 to 8, a correction pair for formats 2 to 8, and the largest total on each axis, all
' kept in ImpositionState fields. UpdateRanges works in stages whose order matters. It clears the
' corrections, fills the totals for the active layout, zeroes everything that belongs to a
' disabled format, derives corrections from earlier formats that are wider, and then takes the
' maxima. Nothing is returned, so SheetData and the offsets must be set before the call.
Imports App.Geometry
Imports KeyHandling

Namespace SettingsExport
Partial Module SettingsExporter


    ''' <summary>
    ''' Field map used throughout: for formats 1 to 8 the horizontal total lives in SpacingBottom,
    ''' SpacingRight and RegistrationOffsetB, D, F, H, J, L. The vertical total lives in SpacingLeft
    ''' and RegistrationOffsetA, C, E, G, I, K, M. The correction pairs for formats 2 to 8 are P/Q,
    ''' R/S, T/U, V/W, X/Y, Z/AA and AB/AC. Only SheetLayout values 1, 2 and 3 compute totals. For
    ''' any other value the totals keep what they held before, except where a disabled format clears
    ''' them.
    ''' </summary>
    Public Sub UpdateRanges()
        ' The correction fields are built up with additions further down, so they must start from
        ' zero on each call; without this reset a second call would stack its corrections on top
        ' of the first call's. AD and AE are cleared here as well, but nothing later in this
        ' method writes them.
        ImpositionState.RegistrationOffsetP = 0
        ImpositionState.RegistrationOffsetQ = 0
        ImpositionState.RegistrationOffsetR = 0
        ImpositionState.RegistrationOffsetS = 0
        ImpositionState.RegistrationOffsetT = 0
        ImpositionState.RegistrationOffsetU = 0
        ImpositionState.RegistrationOffsetV = 0
        ImpositionState.RegistrationOffsetW = 0
        ImpositionState.RegistrationOffsetX = 0
        ImpositionState.RegistrationOffsetY = 0
        ImpositionState.RegistrationOffsetZ = 0
        ImpositionState.RegistrationOffsetAA = 0
        ImpositionState.RegistrationOffsetAB = 0
        ImpositionState.RegistrationOffsetAC = 0
        ImpositionState.RegistrationOffsetAD = 0
        ImpositionState.RegistrationOffsetAE = 0

        ' Layout 3 starts at format 3: formats 1 and 2 get zero totals whatever their enabled
        ' flags say. Each total has the shape k × (size + 2 × the form value) plus a fixed margin.
        ' The horizontal margin is 2 × CropOffsetLeft + XPosition, and the vertical margin is
        ' ComputedBaseOffset + ExtraOffsetTop + StripHeightLimit.
        If SheetData.SheetLayout = 3 Then
            ImpositionState.SpacingBottom = 0
            ImpositionState.SpacingLeft = 0
            ImpositionState.SpacingRight = 0
            ImpositionState.RegistrationOffsetA = 0
            ' Without format 8, each format's width goes on the horizontal axis and its height on
            ' the vertical one. The multipliers (across × down) are 1×1, 2×1, 2×2, 4×2 and 4×4 for
            ' formats 3 to 7, so their product doubles from one format to the next; the format 8
            ' lines use 2×3.
            If Not SheetData.Format8Enabled Then
                If SheetData.Format3Enabled Then
                    ' Example: Format3Width 100, form value 3, CropOffsetLeft 5 and XPosition 10
                    ' give 100 + 6 + 10 + 10 = 126. The form value is doubled before the
                    ' conversion to Single, so each copy of the size gains twice that value.
                    ImpositionState.RegistrationOffsetB = SheetData.Format3Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format3Enabled Then
                    ' The vertical total uses the same inner term with the top margin. Example:
                    ' Format3Height 150, form value 3, ComputedBaseOffset 20, ExtraOffsetTop 4 and
                    ' StripHeightLimit 6 give 150 + 6 + 24 + 6 = 186.
                    ImpositionState.RegistrationOffsetC = SheetData.Format3Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format4Enabled Then
                    ' Only the size term is multiplied, not the margin. With Format4Width 100 and
                    ' the numbers above, the total is 2 × 106 + 10 + 10 = 232, not 2 × 126.
                    ImpositionState.RegistrationOffsetD = 2 * (SheetData.Format4Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format4Enabled Then
                    ImpositionState.RegistrationOffsetE = 1 * (SheetData.Format4Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format5Enabled Then
                    ImpositionState.RegistrationOffsetF = 2 * (SheetData.Format5Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format5Enabled Then
                    ImpositionState.RegistrationOffsetG = 2 * (SheetData.Format5Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format6Enabled Then
                    ImpositionState.RegistrationOffsetH = 4 * (SheetData.Format6Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format6Enabled Then
                    ImpositionState.RegistrationOffsetI = 2 * (SheetData.Format6Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format7Enabled Then
                    ImpositionState.RegistrationOffsetJ = 4 * (SheetData.Format7Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format7Enabled Then
                    ImpositionState.RegistrationOffsetK = 4 * (SheetData.Format7Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format8Enabled Then
                    ImpositionState.RegistrationOffsetL = 2 * (SheetData.Format8Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format8Enabled Then
                    ImpositionState.RegistrationOffsetM = 3 * (SheetData.Format8Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
            Else
                ' With format 8 enabled, formats 4 and 5 are sized from format 8's width and
                ' height with format 8's multipliers (2 across, 3 down), so their totals equal
                ' format 8's whenever all three are enabled. Format 3's fields B and C are not
                ' assigned in this branch.
                If SheetData.Format4Enabled Then
                    ImpositionState.RegistrationOffsetD = 2 * (SheetData.Format8Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format4Enabled Then
                    ImpositionState.RegistrationOffsetE = 3 * (SheetData.Format8Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format5Enabled Then
                    ImpositionState.RegistrationOffsetF = 2 * (SheetData.Format8Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format5Enabled Then
                    ImpositionState.RegistrationOffsetG = 3 * (SheetData.Format8Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format6Enabled Then
                    ' Format 6 mixes sources in this branch: its horizontal total still uses
                    ' Format6Width × 4, while its vertical total below takes format 8's height ×
                    ' 3.
                    ImpositionState.RegistrationOffsetH = 4 * (SheetData.Format6Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format6Enabled Then
                    ImpositionState.RegistrationOffsetI = 3 * (SheetData.Format8Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format7Enabled Then
                    ' Formats 7 and 8 are computed identically in both branches of layout 3.
                    ImpositionState.RegistrationOffsetJ = 4 * (SheetData.Format7Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format7Enabled Then
                    ImpositionState.RegistrationOffsetK = 4 * (SheetData.Format7Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format8Enabled Then
                    ImpositionState.RegistrationOffsetL = 2 * (SheetData.Format8Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format8Enabled Then
                    ' Format 8 uses the same 2 × width and 3 × height terms that formats 4 and 5
                    ' copy above, which is what makes those totals coincide.
                    ImpositionState.RegistrationOffsetM = 3 * (SheetData.Format8Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
            End If
        End If

        ' Layout 2 starts at format 2: format 1's totals are zeroed. From format 3 on, the height
        ' term goes on the horizontal axis and the width term on the vertical one, the reverse of
        ' layout 3.
        If SheetData.SheetLayout = 2 Then
            ImpositionState.SpacingBottom = 0
            ImpositionState.SpacingLeft = 0
            If Not SheetData.Format8Enabled Then
                If SheetData.Format2Enabled Then
                    ' Format 2 keeps width horizontal and height vertical, each with multiplier 1;
                    ' it is the only format in layout 2 oriented this way.
                    ImpositionState.SpacingRight = SheetData.Format2Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format2Enabled Then
                    ImpositionState.RegistrationOffsetA = SheetData.Format2Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format3Enabled Then
                    ' The multipliers (across × down) for formats 3 to 7 are 2×1, 2×2, 4×2, 4×4
                    ' and 8×4, so the product doubles each step from format 2's 1×1.
                    ImpositionState.RegistrationOffsetB = 2 * (SheetData.Format3Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format3Enabled Then
                    ImpositionState.RegistrationOffsetC = SheetData.Format3Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format4Enabled Then
                    ImpositionState.RegistrationOffsetD = 2 * (SheetData.Format4Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format4Enabled Then
                    ImpositionState.RegistrationOffsetE = 2 * (SheetData.Format4Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format5Enabled Then
                    ImpositionState.RegistrationOffsetF = 4 * (SheetData.Format5Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format5Enabled Then
                    ImpositionState.RegistrationOffsetG = 2 * (SheetData.Format5Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format6Enabled Then
                    ImpositionState.RegistrationOffsetH = 4 * (SheetData.Format6Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format6Enabled Then
                    ImpositionState.RegistrationOffsetI = 4 * (SheetData.Format6Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format7Enabled Then
                    ImpositionState.RegistrationOffsetJ = 8 * (SheetData.Format7Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format7Enabled Then
                    ImpositionState.RegistrationOffsetK = 4 * (SheetData.Format7Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format8Enabled Then
                    ' Format 8 uses 6 × height across and 2 × width down, so its product of 12
                    ' breaks the doubling of formats 2 to 7.
                    ImpositionState.RegistrationOffsetL = 6 * (SheetData.Format8Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format8Enabled Then
                    ImpositionState.RegistrationOffsetM = 2 * (SheetData.Format8Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
            Else
                ' With format 8 enabled in layout 2, formats 3, 4 and 5 all take format 8's totals
                ' (6 × height across, 2 × width down). Format 2's SpacingRight and A are not
                ' assigned in this branch.
                If SheetData.Format3Enabled Then
                    ImpositionState.RegistrationOffsetB = 6 * (SheetData.Format8Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format3Enabled Then
                    ImpositionState.RegistrationOffsetC = 2 * (SheetData.Format8Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format4Enabled Then
                    ImpositionState.RegistrationOffsetD = 6 * (SheetData.Format8Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format4Enabled Then
                    ImpositionState.RegistrationOffsetE = 2 * (SheetData.Format8Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format5Enabled Then
                    ImpositionState.RegistrationOffsetF = 6 * (SheetData.Format8Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format5Enabled Then
                    ImpositionState.RegistrationOffsetG = 2 * (SheetData.Format8Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format6Enabled Then
                    ' Format 6's horizontal total uses format 8's height × 6, while its vertical
                    ' total below keeps Format6Width × 4.
                    ImpositionState.RegistrationOffsetH = 6 * (SheetData.Format8Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format6Enabled Then
                    ImpositionState.RegistrationOffsetI = 4 * (SheetData.Format6Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format7Enabled Then
                    ImpositionState.RegistrationOffsetJ = 8 * (SheetData.Format7Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format7Enabled Then
                    ImpositionState.RegistrationOffsetK = 4 * (SheetData.Format7Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format8Enabled Then
                    ImpositionState.RegistrationOffsetL = 6 * (SheetData.Format8Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format8Enabled Then
                    ImpositionState.RegistrationOffsetM = 2 * (SheetData.Format8Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
            End If
        End If

        ' Layout 1 is the only layout that fills format 1's totals. In both of its branches the
        ' horizontal axis takes a width term for every format except format 2 in the non-format-8
        ' branch.
        If SheetData.SheetLayout = 1 Then
            If Not SheetData.Format8Enabled Then
                If SheetData.Format1Enabled Then
                    ' Format 1's totals also become the starting values of PrintAreaWidth and
                    ' PrintAreaHeight further down.
                    ImpositionState.SpacingBottom = SheetData.Format1Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format1Enabled Then
                    ImpositionState.SpacingLeft = SheetData.Format1Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format2Enabled Then
                    ' Format 2 is swapped here: Format2Height × 2 goes across and Format2Width × 1
                    ' goes down. The multipliers for formats 1 to 7 are 1×1, 2×1, 2×2, 4×2, 4×4,
                    ' 8×4 and 8×8, doubling the product each step.
                    ImpositionState.SpacingRight = 2 * (SheetData.Format2Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format2Enabled Then
                    ImpositionState.RegistrationOffsetA = SheetData.Format2Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format3Enabled Then
                    ImpositionState.RegistrationOffsetB = 2 * (SheetData.Format3Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format3Enabled Then
                    ImpositionState.RegistrationOffsetC = 2 * (SheetData.Format3Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format4Enabled Then
                    ImpositionState.RegistrationOffsetD = 4 * (SheetData.Format4Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format4Enabled Then
                    ImpositionState.RegistrationOffsetE = 2 * (SheetData.Format4Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format5Enabled Then
                    ImpositionState.RegistrationOffsetF = 4 * (SheetData.Format5Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format5Enabled Then
                    ImpositionState.RegistrationOffsetG = 4 * (SheetData.Format5Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format6Enabled Then
                    ImpositionState.RegistrationOffsetH = 8 * (SheetData.Format6Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format6Enabled Then
                    ImpositionState.RegistrationOffsetI = 4 * (SheetData.Format6Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format7Enabled Then
                    ImpositionState.RegistrationOffsetJ = 8 * (SheetData.Format7Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format7Enabled Then
                    ImpositionState.RegistrationOffsetK = 8 * (SheetData.Format7Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format8Enabled Then
                    ' Format 8 in layout 1 uses 4 × width across and 6 × height down. The format-8
                    ' branch below assigns the same values to formats 2 to 5.
                    ImpositionState.RegistrationOffsetL = 4 * (SheetData.Format8Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format8Enabled Then
                    ImpositionState.RegistrationOffsetM = 6 * (SheetData.Format8Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
            Else
                ' With format 8 enabled in layout 1, formats 2 to 5 all get format 8's totals (4 ×
                ' width across, 6 × height down). Format 1's SpacingBottom and SpacingLeft are not
                ' assigned in this branch.
                If SheetData.Format2Enabled Then
                    ImpositionState.SpacingRight = 4 * (SheetData.Format8Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format2Enabled Then
                    ImpositionState.RegistrationOffsetA = 6 * (SheetData.Format8Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format3Enabled Then
                    ImpositionState.RegistrationOffsetB = 4 * (SheetData.Format8Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format3Enabled Then
                    ImpositionState.RegistrationOffsetC = 6 * (SheetData.Format8Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format4Enabled Then
                    ImpositionState.RegistrationOffsetD = 4 * (SheetData.Format8Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format4Enabled Then
                    ImpositionState.RegistrationOffsetE = 6 * (SheetData.Format8Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format5Enabled Then
                    ImpositionState.RegistrationOffsetF = 4 * (SheetData.Format8Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format5Enabled Then
                    ImpositionState.RegistrationOffsetG = 6 * (SheetData.Format8Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format6Enabled Then
                    ' Format 6 keeps its own width × 8 across but takes format 8's height × 6
                    ' down.
                    ImpositionState.RegistrationOffsetH = 8 * (SheetData.Format6Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format6Enabled Then
                    ImpositionState.RegistrationOffsetI = 6 * (SheetData.Format8Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format7Enabled Then
                    ImpositionState.RegistrationOffsetJ = 8 * (SheetData.Format7Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format7Enabled Then
                    ImpositionState.RegistrationOffsetK = 8 * (SheetData.Format7Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
                If SheetData.Format8Enabled Then
                    ImpositionState.RegistrationOffsetL = 4 * (SheetData.Format8Width + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + 2 * ImpositionState.CropOffsetLeft + XPosition
                End If
                If SheetData.Format8Enabled Then
                    ImpositionState.RegistrationOffsetM = 6 * (SheetData.Format8Height + CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value * 2)) + (ImpositionState.ComputedBaseOffset + ImpositionState.ExtraOffsetTop) + StripHeightLimit
                End If
            End If
        End If

        ' This block runs after the layout blocks, so a disabled format ends with zero totals and
        ' zero corrections whatever a branch did. Fields that a branch skipped for an enabled
        ' format keep the value from the previous call. With a zero total, a disabled format can
        ' exceed no non-negative total in the correction stage.
        If Not SheetData.Format1Enabled Then
            ' SpacingBottom and SpacingLeft are cleared here even in layout 1, so the seeding of
            ' the maxima below sees 0 when format 1 is disabled.
            ImpositionState.SpacingBottom = 0
            ImpositionState.SpacingLeft = 0
            ImpositionState.RegistrationOffsetN = 0
            ImpositionState.RegistrationOffsetO = 0
        End If
        If Not SheetData.Format2Enabled Then
            ImpositionState.SpacingRight = 0
            ImpositionState.RegistrationOffsetA = 0
            ImpositionState.RegistrationOffsetP = 0
            ImpositionState.RegistrationOffsetQ = 0
        End If
        If Not SheetData.Format3Enabled Then
            ImpositionState.RegistrationOffsetB = 0
            ImpositionState.RegistrationOffsetC = 0
            ImpositionState.RegistrationOffsetR = 0
            ImpositionState.RegistrationOffsetS = 0
        End If
        If Not SheetData.Format4Enabled Then
            ImpositionState.RegistrationOffsetD = 0
            ImpositionState.RegistrationOffsetE = 0
            ImpositionState.RegistrationOffsetT = 0
            ImpositionState.RegistrationOffsetU = 0
        End If
        If Not SheetData.Format5Enabled Then
            ImpositionState.RegistrationOffsetF = 0
            ImpositionState.RegistrationOffsetG = 0
            ImpositionState.RegistrationOffsetV = 0
            ImpositionState.RegistrationOffsetW = 0
        End If
        If Not SheetData.Format6Enabled Then
            ImpositionState.RegistrationOffsetH = 0
            ImpositionState.RegistrationOffsetI = 0
            ImpositionState.RegistrationOffsetX = 0
            ImpositionState.RegistrationOffsetY = 0
        End If
        If Not SheetData.Format7Enabled Then
            ImpositionState.RegistrationOffsetJ = 0
            ImpositionState.RegistrationOffsetK = 0
            ImpositionState.RegistrationOffsetZ = 0
            ImpositionState.RegistrationOffsetAA = 0
        End If
        If Not SheetData.Format8Enabled Then
            ImpositionState.RegistrationOffsetL = 0
            ImpositionState.RegistrationOffsetM = 0
            ImpositionState.RegistrationOffsetAB = 0
            ImpositionState.RegistrationOffsetAC = 0
        End If

        ' The maxima are seeded with format 1's totals before the correction stage and widened
        ' after it. The seed is 0 whenever format 1 is disabled or the layout is 2 or 3, since
        ' those layouts zero format 1.
        ImpositionState.PrintAreaWidth = ImpositionState.SpacingBottom
        ImpositionState.PrintAreaHeight = ImpositionState.SpacingLeft

        ' Wyrównywanie formatu szerokości
        If ImpositionState.SpacingBottom > ImpositionState.SpacingRight And SheetData.Format2Enabled Then
            ' Correction rule: when an earlier format's horizontal total exceeds a later enabled
            ' format's, the later format's horizontal correction gains the difference, and its
            ' vertical correction gains the difference of the two vertical totals. Example:
            ' SpacingBottom 300, SpacingRight 200, SpacingLeft 150 and A 180 give P += 100 and Q
            ' += 150 − 180 = −30.
            ImpositionState.RegistrationOffsetP = ImpositionState.RegistrationOffsetP + ImpositionState.SpacingBottom - ImpositionState.SpacingRight
            ' The vertical difference is added without a sign check, so Q through AC can end
            ' negative when the later format is taller than the wider earlier one.
            ImpositionState.RegistrationOffsetQ = ImpositionState.RegistrationOffsetQ + ImpositionState.SpacingLeft - ImpositionState.RegistrationOffsetA
        End If
        ' Format 1 is compared in turn with formats 2 to 8, and only the target's flag is tested.
        ' A disabled format 1 holds 0 after the zeroing block, so it adds nothing against
        ' non-negative totals.
        If ImpositionState.SpacingBottom > ImpositionState.RegistrationOffsetB And SheetData.Format3Enabled Then
            ImpositionState.RegistrationOffsetR = _
            ImpositionState.RegistrationOffsetR + ImpositionState.SpacingBottom - ImpositionState.RegistrationOffsetB
            ImpositionState.RegistrationOffsetS = _
            ImpositionState.RegistrationOffsetS + ImpositionState.SpacingLeft - ImpositionState.RegistrationOffsetC
        End If
        ' Each target format is reached once from format 1 here and again from each later
        ' reference below that is wider, so contributions accumulate.
        If ImpositionState.SpacingBottom > ImpositionState.RegistrationOffsetD And SheetData.Format4Enabled Then
            ImpositionState.RegistrationOffsetT = ImpositionState.RegistrationOffsetT + ImpositionState.SpacingBottom - ImpositionState.RegistrationOffsetD
            ImpositionState.RegistrationOffsetU = ImpositionState.RegistrationOffsetU + ImpositionState.SpacingLeft - ImpositionState.RegistrationOffsetE
        End If
        If ImpositionState.SpacingBottom > ImpositionState.RegistrationOffsetF And SheetData.Format5Enabled Then
            ImpositionState.RegistrationOffsetV = ImpositionState.RegistrationOffsetV + ImpositionState.SpacingBottom - ImpositionState.RegistrationOffsetF
            ImpositionState.RegistrationOffsetW = ImpositionState.RegistrationOffsetW + ImpositionState.SpacingLeft - ImpositionState.RegistrationOffsetG
        End If
        If ImpositionState.SpacingBottom > ImpositionState.RegistrationOffsetH And SheetData.Format6Enabled Then
            ImpositionState.RegistrationOffsetX = ImpositionState.RegistrationOffsetX + ImpositionState.SpacingBottom - ImpositionState.RegistrationOffsetH
            ImpositionState.RegistrationOffsetY = ImpositionState.RegistrationOffsetY + ImpositionState.SpacingLeft - ImpositionState.RegistrationOffsetI
        End If
        If ImpositionState.SpacingBottom > ImpositionState.RegistrationOffsetJ And SheetData.Format7Enabled Then
            ImpositionState.RegistrationOffsetZ = ImpositionState.RegistrationOffsetZ + ImpositionState.SpacingBottom - ImpositionState.RegistrationOffsetJ
            ImpositionState.RegistrationOffsetAA = ImpositionState.RegistrationOffsetAA + ImpositionState.SpacingLeft - ImpositionState.RegistrationOffsetK
        End If
        If ImpositionState.SpacingBottom > ImpositionState.RegistrationOffsetL And SheetData.Format8Enabled Then
            ImpositionState.RegistrationOffsetAB = ImpositionState.RegistrationOffsetAB + ImpositionState.SpacingBottom - ImpositionState.RegistrationOffsetL
            ImpositionState.RegistrationOffsetAC = ImpositionState.RegistrationOffsetAC + ImpositionState.SpacingLeft - ImpositionState.RegistrationOffsetM
        End If

        ' Format 2's totals (SpacingRight, RegistrationOffsetA) now act as the reference for
        ' formats 3 to 8. The additions land on top of whatever format 1 already contributed.
        If ImpositionState.SpacingRight > ImpositionState.RegistrationOffsetB And SheetData.Format3Enabled Then
            ImpositionState.RegistrationOffsetR = _
            ImpositionState.RegistrationOffsetR + ImpositionState.SpacingRight - ImpositionState.RegistrationOffsetB
            ImpositionState.RegistrationOffsetS = _
            ImpositionState.RegistrationOffsetS + ImpositionState.RegistrationOffsetA - ImpositionState.RegistrationOffsetC
        End If
        If ImpositionState.SpacingRight > ImpositionState.RegistrationOffsetD And SheetData.Format4Enabled Then
            ImpositionState.RegistrationOffsetT = ImpositionState.RegistrationOffsetT + ImpositionState.SpacingRight - ImpositionState.RegistrationOffsetD
            ImpositionState.RegistrationOffsetU = _
            ImpositionState.RegistrationOffsetU + ImpositionState.RegistrationOffsetA - ImpositionState.RegistrationOffsetE
        End If
        If ImpositionState.SpacingRight > ImpositionState.RegistrationOffsetF And SheetData.Format5Enabled Then
            ImpositionState.RegistrationOffsetV = ImpositionState.RegistrationOffsetV + ImpositionState.SpacingRight - ImpositionState.RegistrationOffsetF
            ImpositionState.RegistrationOffsetW = _
            ImpositionState.RegistrationOffsetW + ImpositionState.RegistrationOffsetA - ImpositionState.RegistrationOffsetG
        End If
        If ImpositionState.SpacingRight > ImpositionState.RegistrationOffsetH And SheetData.Format6Enabled Then
            ImpositionState.RegistrationOffsetX = ImpositionState.RegistrationOffsetX + ImpositionState.SpacingRight - ImpositionState.RegistrationOffsetH
            ImpositionState.RegistrationOffsetY = _
            ImpositionState.RegistrationOffsetY + ImpositionState.RegistrationOffsetA - ImpositionState.RegistrationOffsetI
        End If
        If ImpositionState.SpacingRight > ImpositionState.RegistrationOffsetJ And SheetData.Format7Enabled Then
            ImpositionState.RegistrationOffsetZ = ImpositionState.RegistrationOffsetZ + ImpositionState.SpacingRight - ImpositionState.RegistrationOffsetJ
            ImpositionState.RegistrationOffsetAA = ImpositionState.RegistrationOffsetAA + ImpositionState.RegistrationOffsetA - ImpositionState.RegistrationOffsetK
        End If
        If ImpositionState.SpacingRight > ImpositionState.RegistrationOffsetL And SheetData.Format8Enabled Then
            ImpositionState.RegistrationOffsetAB = ImpositionState.RegistrationOffsetAB + ImpositionState.SpacingRight - ImpositionState.RegistrationOffsetL
            ImpositionState.RegistrationOffsetAC = ImpositionState.RegistrationOffsetAC + ImpositionState.RegistrationOffsetA - ImpositionState.RegistrationOffsetM
        End If

        ' Format 3's totals (B, C) act as the reference for formats 4 to 8.
        If ImpositionState.RegistrationOffsetB > ImpositionState.RegistrationOffsetD And SheetData.Format4Enabled Then
            ImpositionState.RegistrationOffsetT = ImpositionState.RegistrationOffsetT + ImpositionState.RegistrationOffsetB - ImpositionState.RegistrationOffsetD
            ImpositionState.RegistrationOffsetU = _
            ImpositionState.RegistrationOffsetU + ImpositionState.RegistrationOffsetC - ImpositionState.RegistrationOffsetE
        End If

        If ImpositionState.RegistrationOffsetB > ImpositionState.RegistrationOffsetF And SheetData.Format5Enabled Then
            ImpositionState.RegistrationOffsetV = ImpositionState.RegistrationOffsetV + ImpositionState.RegistrationOffsetB - ImpositionState.RegistrationOffsetF
            ImpositionState.RegistrationOffsetW = _
            ImpositionState.RegistrationOffsetW + ImpositionState.RegistrationOffsetC - ImpositionState.RegistrationOffsetG
        End If
        If ImpositionState.RegistrationOffsetB > ImpositionState.RegistrationOffsetH And SheetData.Format6Enabled Then
            ImpositionState.RegistrationOffsetX = ImpositionState.RegistrationOffsetX + ImpositionState.RegistrationOffsetB - ImpositionState.RegistrationOffsetH
            ImpositionState.RegistrationOffsetY = _
            ImpositionState.RegistrationOffsetY + ImpositionState.RegistrationOffsetC - ImpositionState.RegistrationOffsetI
        End If
        If ImpositionState.RegistrationOffsetB > ImpositionState.RegistrationOffsetJ And SheetData.Format7Enabled Then
            ImpositionState.RegistrationOffsetZ = ImpositionState.RegistrationOffsetZ + ImpositionState.RegistrationOffsetB - ImpositionState.RegistrationOffsetJ
            ImpositionState.RegistrationOffsetAA = ImpositionState.RegistrationOffsetAA + ImpositionState.RegistrationOffsetC - ImpositionState.RegistrationOffsetK
        End If
        If ImpositionState.RegistrationOffsetB > ImpositionState.RegistrationOffsetL And SheetData.Format8Enabled Then
            ImpositionState.RegistrationOffsetAB = ImpositionState.RegistrationOffsetAB + ImpositionState.RegistrationOffsetB - ImpositionState.RegistrationOffsetL
            ImpositionState.RegistrationOffsetAC = ImpositionState.RegistrationOffsetAC + ImpositionState.RegistrationOffsetC - ImpositionState.RegistrationOffsetM
        End If

        ' Format 4's totals (D, E) act as the reference for formats 5 to 8. Example: horizontal
        ' totals 300, 250, 220 and 200 for formats 1 to 4 with F = 150 give V = 150 + 100 + 70 +
        ' 50 = 370 after this step, one term per earlier format that is wider.
        If ImpositionState.RegistrationOffsetD > ImpositionState.RegistrationOffsetF And SheetData.Format5Enabled Then
            ImpositionState.RegistrationOffsetV = _
            ImpositionState.RegistrationOffsetV + ImpositionState.RegistrationOffsetD - ImpositionState.RegistrationOffsetF
            ImpositionState.RegistrationOffsetW = ImpositionState.RegistrationOffsetW + ImpositionState.RegistrationOffsetE - ImpositionState.RegistrationOffsetG
        End If
        If ImpositionState.RegistrationOffsetD > ImpositionState.RegistrationOffsetH And SheetData.Format6Enabled Then
            ImpositionState.RegistrationOffsetX = ImpositionState.RegistrationOffsetX + ImpositionState.RegistrationOffsetD - ImpositionState.RegistrationOffsetH
            ImpositionState.RegistrationOffsetY = ImpositionState.RegistrationOffsetY + ImpositionState.RegistrationOffsetE - ImpositionState.RegistrationOffsetI
        End If
        If ImpositionState.RegistrationOffsetD > ImpositionState.RegistrationOffsetJ And SheetData.Format7Enabled Then
            ImpositionState.RegistrationOffsetZ = ImpositionState.RegistrationOffsetZ + ImpositionState.RegistrationOffsetD - ImpositionState.RegistrationOffsetJ
            ImpositionState.RegistrationOffsetAA = ImpositionState.RegistrationOffsetAA + ImpositionState.RegistrationOffsetE - ImpositionState.RegistrationOffsetK
        End If
        ' When two formats share format 8's totals, as formats 3 to 5 do in the format-8 branches
        ' of layouts 1 and 2, the strict > is false and no correction is added.
        If ImpositionState.RegistrationOffsetD > ImpositionState.RegistrationOffsetL And SheetData.Format8Enabled Then
            ImpositionState.RegistrationOffsetAB = ImpositionState.RegistrationOffsetAB + ImpositionState.RegistrationOffsetD - ImpositionState.RegistrationOffsetL
            ImpositionState.RegistrationOffsetAC = ImpositionState.RegistrationOffsetAC + ImpositionState.RegistrationOffsetE - ImpositionState.RegistrationOffsetM
        End If
        ' Format 5's totals (F, G) act as the reference for formats 6 to 8.
        If ImpositionState.RegistrationOffsetF > ImpositionState.RegistrationOffsetH And SheetData.Format6Enabled Then
            ImpositionState.RegistrationOffsetX = ImpositionState.RegistrationOffsetX + ImpositionState.RegistrationOffsetF - ImpositionState.RegistrationOffsetH
            ImpositionState.RegistrationOffsetY = _
            ImpositionState.RegistrationOffsetY + ImpositionState.RegistrationOffsetG - ImpositionState.RegistrationOffsetI
        End If
        If ImpositionState.RegistrationOffsetF > ImpositionState.RegistrationOffsetJ And SheetData.Format7Enabled Then
            ImpositionState.RegistrationOffsetZ = ImpositionState.RegistrationOffsetZ + ImpositionState.RegistrationOffsetF - ImpositionState.RegistrationOffsetJ
            ImpositionState.RegistrationOffsetAA = ImpositionState.RegistrationOffsetAA + ImpositionState.RegistrationOffsetG - ImpositionState.RegistrationOffsetK
        End If
        If ImpositionState.RegistrationOffsetF > ImpositionState.RegistrationOffsetL And SheetData.Format8Enabled Then
            ImpositionState.RegistrationOffsetAB = ImpositionState.RegistrationOffsetAB + ImpositionState.RegistrationOffsetF - ImpositionState.RegistrationOffsetL
            ImpositionState.RegistrationOffsetAC = ImpositionState.RegistrationOffsetAC + ImpositionState.RegistrationOffsetG - ImpositionState.RegistrationOffsetM
        End If

        ' Format 6 is compared only with format 7. No step uses format 6 or 7 as the reference for
        ' format 8, so AB and AC collect at most five contributions, from formats 1 to 5.
        If ImpositionState.RegistrationOffsetH > ImpositionState.RegistrationOffsetJ And SheetData.Format7Enabled Then
            ImpositionState.RegistrationOffsetZ = ImpositionState.RegistrationOffsetZ + ImpositionState.RegistrationOffsetH - ImpositionState.RegistrationOffsetJ
            ImpositionState.RegistrationOffsetAA = ImpositionState.RegistrationOffsetAA + ImpositionState.RegistrationOffsetI - ImpositionState.RegistrationOffsetK
        End If

        ' Wyrównywanie formatu wysokości
        If ImpositionState.PrintAreaWidth < ImpositionState.SpacingRight Then
            ' PrintAreaWidth ends as the largest horizontal total over all formats, and PrintAreaHeight
            ' as the largest vertical total. The two maxima are tracked independently, so they can
            ' come from different formats. The corrections P to AE are not part of these maxima.
            ' Disabled formats hold 0 and cannot win. If every format is off, both maxima stay 0.
            ImpositionState.PrintAreaWidth = ImpositionState.SpacingRight
        End If
        ' Example: SpacingLeft 150, A 180 and C 160 make PrintAreaHeight 180 here, and it stays
        ' 180 at format 3's step.
        If ImpositionState.PrintAreaHeight < ImpositionState.RegistrationOffsetA Then
            ImpositionState.PrintAreaHeight = ImpositionState.RegistrationOffsetA
        End If

        ' Example for width in layout 3: the seed and SpacingRight are both 0, so with B 126 and D
        ' 232 PrintAreaWidth becomes 126 here and then 232 at format 4.
        If ImpositionState.PrintAreaWidth < ImpositionState.RegistrationOffsetB Then
            ImpositionState.PrintAreaWidth = ImpositionState.RegistrationOffsetB
        End If
        If ImpositionState.PrintAreaHeight < ImpositionState.RegistrationOffsetC Then
            ImpositionState.PrintAreaHeight = ImpositionState.RegistrationOffsetC
        End If

        If ImpositionState.PrintAreaWidth < ImpositionState.RegistrationOffsetD Then
            ImpositionState.PrintAreaWidth = ImpositionState.RegistrationOffsetD
        End If
        If ImpositionState.PrintAreaHeight < ImpositionState.RegistrationOffsetE Then
            ImpositionState.PrintAreaHeight = ImpositionState.RegistrationOffsetE
        End If

        ' Strict < means a tie leaves the earlier value in place; the stored number is the same
        ' either way.
        If ImpositionState.PrintAreaWidth < ImpositionState.RegistrationOffsetF Then
            ImpositionState.PrintAreaWidth = ImpositionState.RegistrationOffsetF
        End If
        If ImpositionState.PrintAreaHeight < ImpositionState.RegistrationOffsetG Then
            ImpositionState.PrintAreaHeight = ImpositionState.RegistrationOffsetG
        End If

        If ImpositionState.PrintAreaWidth < ImpositionState.RegistrationOffsetH Then
            ImpositionState.PrintAreaWidth = ImpositionState.RegistrationOffsetH
        End If
        If ImpositionState.PrintAreaHeight < ImpositionState.RegistrationOffsetI Then
            ImpositionState.PrintAreaHeight = ImpositionState.RegistrationOffsetI
        End If

        If ImpositionState.PrintAreaWidth < ImpositionState.RegistrationOffsetJ Then
            ImpositionState.PrintAreaWidth = ImpositionState.RegistrationOffsetJ
        End If
        If ImpositionState.PrintAreaHeight < ImpositionState.RegistrationOffsetK Then
            ImpositionState.PrintAreaHeight = ImpositionState.RegistrationOffsetK
        End If

        ' Format 8 is the last candidate, so after this step PrintAreaWidth is final. PrintAreaHeight
        ' becomes final on the next comparison.
        If ImpositionState.PrintAreaWidth < ImpositionState.RegistrationOffsetL Then
            ImpositionState.PrintAreaWidth = ImpositionState.RegistrationOffsetL
        End If
        ' After this step PrintAreaHeight is the largest of SpacingLeft and A, C, E, G, I, K, M.
        ' With only three enabled formats whose vertical totals are 186, 160 and 250, it ends at
        ' 250.
        If ImpositionState.PrintAreaHeight < ImpositionState.RegistrationOffsetM Then
            ImpositionState.PrintAreaHeight = ImpositionState.RegistrationOffsetM
        End If
    End Sub

End Module
End Namespace
