' Places the user's universal marks on the current imposition page by importing page contents into
' positioned rectangles on ImpositionState.SourcePage. The caller passes a page number: page 1 can
' get the odd-left and odd-right marks, page 2 the even-left and even-right marks, and any other
' number adds nothing. Each mark needs the universal switch and its own corner switch in
' CustomMarksDialog, plus one mode flag. Positions come from the dialog's horizontal and vertical
' offsets, combined with different reference values depending on offset mode and on
' DecorationsEnabled.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Forms
Imports ceTe.DynamicPDF.Merger
Imports O2S.Components.PDFView4NET
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

#Region "Rysowanie_Markow_Cross"
    ''' <summary>
    ''' Adds elements to the page and returns nothing, so calling it twice for the same page stacks
    ''' duplicate marks. Each mark block builds its area, sizes it, clears clipping and adds it, so
    ''' marks are appended in the order odd-left, odd-right, even-left, even-right.
    ''' </summary>
    Sub RysujZnacznikiUniwersalne(ByVal aktualna_strona As Integer)


        ' Reused for every mark. Each block overwrites it before use, and once an area is added to
        ' the page the variable is no longer needed.
        Dim _DImportedPageArea As ceTe.DynamicPDF.Merger.ImportedPageArea

        ' Offset mode measures marks from the Final_HPZ and Final_VPZ extents. Non-offset mode,
        ' further down, uses PaddingTop and PaddingLeft in those places.
        If Form_Glowna.RB_TrybOffsetowy.Value Then

            ' With decorations on, the korektaH_prev_plyta and korektaV_prev_plyta corrections are
            ' added to every coordinate. The Not DecorationsEnabled block repeats the same four
            ' marks without them, so exactly one of the two blocks runs.
            If DecorationsEnabled Then

                ' VB's And does not short-circuit, so every dialog value in the condition is read
                ' even when the page number already fails the test.
                If aktualna_strona = 1 And CustomMarksDialog.sb_UNIWERSALNY.Value = True And CustomMarksDialog.OddLeftSwitch.Value = True And IsSingleSided Then
                    ' Left marks count their X from the left reference edge: (correction +
                    ' horizontal) times UnitScale. Their Y is counted back from Final_VPZ. For
                    ' example, with correction H 5, horizontal 10 and UnitScale 2, X is 30. With
                    ' correction V 3, Final_VPZ 300, vertical 20 and UnitScale 2, Y is
                    ' (3+300-20)*2 = 566. The final 1.0F keeps the imported content at its natural
                    ' scale.
                    _DImportedPageArea = New ImportedPageArea(FrontPageContents, (korektaH_prev_plyta + Convert.ToSingle(CustomMarksDialog.OddLeftHorizontal.Value)) * UnitScale, (korektaV_prev_plyta + Form_Glowna.Final_VPZ - Convert.ToSingle(CustomMarksDialog.OddLeftVertical.Value)) * UnitScale, 1.0F)
                    ' The area's size is set after construction from shared layout values. Each
                    ' corner uses its own pair of values.
                    _DImportedPageArea.Width = ContentOffsetY
                    _DImportedPageArea.Height = BleedBottomOffset
                    ' All four clip margins are zero, so the imported page is shown whole inside
                    ' the area rather than trimmed.
                    _DImportedPageArea.Contents.ClipLeft = 0.0F
                    _DImportedPageArea.Contents.ClipRight = 0.0F
                    _DImportedPageArea.Contents.ClipTop = 0.0F
                    _DImportedPageArea.Contents.ClipBottom = 0.0F
                    ' Only this Add makes the mark part of the output page. Without it the
                    ' configured area is simply discarded.
                    ImpositionState.SourcePage.Elements.Add(_DImportedPageArea)
                End If

                ' The odd-right mark uses BackPageContents and depends on IsCutBeforeFold rather
                ' than IsSingleSided. Its two switches are independent of the odd-left mark's, so
                ' page 1 can receive zero, one or two marks.
                If aktualna_strona = 1 And CustomMarksDialog.sb_UNIWERSALNY.Value = True And CustomMarksDialog.OddRightSwitch.Value = True And IsCutBeforeFold Then
                    ' Right marks count their X back from the right reference: (correction +
                    ' Final_HPZ - horizontal) times UnitScale, then minus the area's width. This
                    ' puts the area's right edge at the offset. For example, with correction 5,
                    ' Final_HPZ 400, horizontal 10, UnitScale 2 and SpacingHorizontal 50, X is
                    ' 395*2-50 = 740.
                    _DImportedPageArea = New ImportedPageArea(BackPageContents, ((korektaH_prev_plyta + Form_Glowna.Final_HPZ) - Convert.ToSingle(CustomMarksDialog.OddRightHorizontal.Value)) * UnitScale - SpacingHorizontal, (korektaV_prev_plyta + Form_Glowna.Final_VPZ - Convert.ToSingle(CustomMarksDialog.OddRightVertical.Value)) * UnitScale, 1.0F)
                    _DImportedPageArea.Width = SpacingHorizontal
                    _DImportedPageArea.Height = BleedLeftOffset
                    _DImportedPageArea.Contents.ClipLeft = 0.0F
                    _DImportedPageArea.Contents.ClipRight = 0.0F
                    _DImportedPageArea.Contents.ClipTop = 0.0F
                    _DImportedPageArea.Contents.ClipBottom = 0.0F
                    ImpositionState.SourcePage.Elements.Add(_DImportedPageArea)
                End If

                ' Page 2 marks draw from the overlay pages, FrontPageOverlay here and
                ' BackPageOverlay on the right. They are gated by IsRegistrationShown and
                ' IsCropShown.
                If aktualna_strona = 2 And CustomMarksDialog.sb_UNIWERSALNY.Value = True And CustomMarksDialog.EvenLeftSwitch.Value = True And IsRegistrationShown Then
                    _DImportedPageArea = New ImportedPageArea(FrontPageOverlay, (korektaH_prev_plyta + Convert.ToSingle(CustomMarksDialog.EvenLeftHorizontal.Value)) * UnitScale, (korektaV_prev_plyta + Form_Glowna.Final_VPZ - Convert.ToSingle(CustomMarksDialog.EvenLeftVertical.Value)) * UnitScale, 1.0F)
                    _DImportedPageArea.Width = SpacingVertical
                    _DImportedPageArea.Height = BleedRightOffset
                    _DImportedPageArea.Contents.ClipLeft = 0.0F
                    _DImportedPageArea.Contents.ClipRight = 0.0F
                    _DImportedPageArea.Contents.ClipTop = 0.0F
                    _DImportedPageArea.Contents.ClipBottom = 0.0F
                    ImpositionState.SourcePage.Elements.Add(_DImportedPageArea)
                End If

                If aktualna_strona = 2 And CustomMarksDialog.sb_UNIWERSALNY.Value = True And CustomMarksDialog.EvenRightSwitch.Value = True And IsCropShown Then
                    ' As with the other right mark, the subtracted width is BleedTopOffset, the
                    ' same value assigned as Width below. The left edge therefore moves whenever
                    ' that width changes.
                    _DImportedPageArea = New ImportedPageArea(BackPageOverlay, ((korektaH_prev_plyta + Form_Glowna.Final_HPZ) - Convert.ToSingle(CustomMarksDialog.EvenRightHorizontal.Value)) * UnitScale - BleedTopOffset, (korektaV_prev_plyta + Form_Glowna.Final_VPZ - Convert.ToSingle(CustomMarksDialog.EvenRightVertical.Value)) * UnitScale, 1.0F)
                    _DImportedPageArea.Width = BleedTopOffset
                    _DImportedPageArea.Height = PlateCropOffset
                    _DImportedPageArea.Contents.ClipLeft = 0.0F
                    _DImportedPageArea.Contents.ClipRight = 0.0F
                    _DImportedPageArea.Contents.ClipTop = 0.0F
                    _DImportedPageArea.Contents.ClipBottom = 0.0F
                    ImpositionState.SourcePage.Elements.Add(_DImportedPageArea)
                End If

            End If

            ' Same four marks as the decorated block, with the correction terms removed from both
            ' coordinates.
            If Not DecorationsEnabled Then

                If aktualna_strona = 1 And CustomMarksDialog.sb_UNIWERSALNY.Value = True And CustomMarksDialog.OddLeftSwitch.Value = True And IsSingleSided Then
                    ' Without the correction, X is just horizontal times UnitScale. With
                    ' horizontal 10 and UnitScale 2 that gives 20, measured from the page origin.
                    _DImportedPageArea = New ImportedPageArea(FrontPageContents, Convert.ToSingle(CustomMarksDialog.OddLeftHorizontal.Value) * UnitScale, (Form_Glowna.Final_VPZ - Convert.ToSingle(CustomMarksDialog.OddLeftVertical.Value)) * UnitScale, 1.0F)
                    _DImportedPageArea.Width = ContentOffsetY
                    _DImportedPageArea.Height = BleedBottomOffset
                    _DImportedPageArea.Contents.ClipLeft = 0.0F
                    _DImportedPageArea.Contents.ClipRight = 0.0F
                    _DImportedPageArea.Contents.ClipTop = 0.0F
                    _DImportedPageArea.Contents.ClipBottom = 0.0F
                    ImpositionState.SourcePage.Elements.Add(_DImportedPageArea)
                End If

                If aktualna_strona = 1 And CustomMarksDialog.sb_UNIWERSALNY.Value = True And CustomMarksDialog.OddRightSwitch.Value = True And IsCutBeforeFold Then
                    ' This block sets the clip margins before Width and Height. These properties
                    ' are independent, so the order does not change the result.
                    _DImportedPageArea = New ImportedPageArea(BackPageContents, (Form_Glowna.Final_HPZ - Convert.ToSingle(CustomMarksDialog.OddRightHorizontal.Value)) * UnitScale - SpacingHorizontal, (Form_Glowna.Final_VPZ - Convert.ToSingle(CustomMarksDialog.OddRightVertical.Value)) * UnitScale, 1.0F)
                    _DImportedPageArea.Contents.ClipLeft = 0.0F
                    _DImportedPageArea.Contents.ClipRight = 0.0F
                    _DImportedPageArea.Contents.ClipTop = 0.0F
                    _DImportedPageArea.Contents.ClipBottom = 0.0F
                    _DImportedPageArea.Width = SpacingHorizontal
                    _DImportedPageArea.Height = BleedLeftOffset
                    ImpositionState.SourcePage.Elements.Add(_DImportedPageArea)
                End If

                If aktualna_strona = 2 And CustomMarksDialog.sb_UNIWERSALNY.Value = True And CustomMarksDialog.EvenLeftSwitch.Value = True And IsRegistrationShown Then
                    _DImportedPageArea = New ImportedPageArea(FrontPageOverlay, Convert.ToSingle(CustomMarksDialog.EvenLeftHorizontal.Value) * UnitScale, (Form_Glowna.Final_VPZ - Convert.ToSingle(CustomMarksDialog.EvenLeftVertical.Value)) * UnitScale, 1.0F)
                    _DImportedPageArea.Width = SpacingVertical
                    _DImportedPageArea.Height = BleedRightOffset
                    _DImportedPageArea.Contents.ClipLeft = 0.0F
                    _DImportedPageArea.Contents.ClipRight = 0.0F
                    _DImportedPageArea.Contents.ClipTop = 0.0F
                    _DImportedPageArea.Contents.ClipBottom = 0.0F
                    ImpositionState.SourcePage.Elements.Add(_DImportedPageArea)
                End If

                ' Last of the uncorrected offset-mode marks. It uses the same width subtraction as
                ' the decorated even-right mark.
                If aktualna_strona = 2 And CustomMarksDialog.sb_UNIWERSALNY.Value = True And CustomMarksDialog.EvenRightSwitch.Value = True And IsCropShown Then
                    _DImportedPageArea = New ImportedPageArea(BackPageOverlay, (Form_Glowna.Final_HPZ - Convert.ToSingle(CustomMarksDialog.EvenRightHorizontal.Value)) * UnitScale - BleedTopOffset, (Form_Glowna.Final_VPZ - Convert.ToSingle(CustomMarksDialog.EvenRightVertical.Value)) * UnitScale, 1.0F)
                    _DImportedPageArea.Contents.ClipLeft = 0.0F
                    _DImportedPageArea.Contents.ClipRight = 0.0F
                    _DImportedPageArea.Contents.ClipTop = 0.0F
                    _DImportedPageArea.Contents.ClipBottom = 0.0F
                    _DImportedPageArea.Width = BleedTopOffset
                    _DImportedPageArea.Height = PlateCropOffset
                    ImpositionState.SourcePage.Elements.Add(_DImportedPageArea)
                End If

            End If

        End If

        ' Outside offset mode, DecorationsEnabled is not consulted and no correction is applied.
        ' PaddingLeft takes the place of Final_VPZ in every Y, and PaddingTop takes the place of
        ' Final_HPZ in the right-side X.
        If Not Form_Glowna.RB_TrybOffsetowy.Value Then
            If aktualna_strona = 1 And CustomMarksDialog.sb_UNIWERSALNY.Value = True And CustomMarksDialog.OddLeftSwitch.Value = True And IsSingleSided Then
                ' Y here is (PaddingLeft - vertical) times UnitScale. For example, with
                ' PaddingLeft 250, vertical 20 and UnitScale 2, Y is 460.
                _DImportedPageArea = New ImportedPageArea(FrontPageContents, Convert.ToSingle(CustomMarksDialog.OddLeftHorizontal.Value) * UnitScale, (PaddingLeft - Convert.ToSingle(CustomMarksDialog.OddLeftVertical.Value)) * UnitScale, 1.0F)
                _DImportedPageArea.Width = ContentOffsetY
                _DImportedPageArea.Height = BleedBottomOffset
                _DImportedPageArea.Contents.ClipLeft = 0.0F
                _DImportedPageArea.Contents.ClipRight = 0.0F
                _DImportedPageArea.Contents.ClipTop = 0.0F
                _DImportedPageArea.Contents.ClipBottom = 0.0F
                ImpositionState.SourcePage.Elements.Add(_DImportedPageArea)
            End If

            If aktualna_strona = 1 And CustomMarksDialog.sb_UNIWERSALNY.Value = True And CustomMarksDialog.OddRightSwitch.Value = True And IsCutBeforeFold Then
                ' X is counted back from PaddingTop and then reduced by SpacingHorizontal, the
                ' same value set as Width. With PaddingTop 400, horizontal 10, UnitScale 2 and
                ' SpacingHorizontal 50, X is 740.
                _DImportedPageArea = New ImportedPageArea(BackPageContents, (PaddingTop - Convert.ToSingle(CustomMarksDialog.OddRightHorizontal.Value)) * UnitScale - SpacingHorizontal, (PaddingLeft - Convert.ToSingle(CustomMarksDialog.OddRightVertical.Value)) * UnitScale, 1.0F)
                _DImportedPageArea.Width = SpacingHorizontal
                _DImportedPageArea.Height = BleedLeftOffset
                _DImportedPageArea.Contents.ClipLeft = 0.0F
                _DImportedPageArea.Contents.ClipRight = 0.0F
                _DImportedPageArea.Contents.ClipTop = 0.0F
                _DImportedPageArea.Contents.ClipBottom = 0.0F
                ImpositionState.SourcePage.Elements.Add(_DImportedPageArea)
            End If

            If aktualna_strona = 2 And CustomMarksDialog.sb_UNIWERSALNY.Value = True And CustomMarksDialog.EvenLeftSwitch.Value = True And IsRegistrationShown Then
                _DImportedPageArea = New ImportedPageArea(FrontPageOverlay, Convert.ToSingle(CustomMarksDialog.EvenLeftHorizontal.Value) * UnitScale, (PaddingLeft - Convert.ToSingle(CustomMarksDialog.EvenLeftVertical.Value)) * UnitScale, 1.0F)
                _DImportedPageArea.Width = SpacingVertical
                _DImportedPageArea.Height = BleedRightOffset
                _DImportedPageArea.Contents.ClipLeft = 0.0F
                _DImportedPageArea.Contents.ClipRight = 0.0F
                _DImportedPageArea.Contents.ClipTop = 0.0F
                _DImportedPageArea.Contents.ClipBottom = 0.0F
                ImpositionState.SourcePage.Elements.Add(_DImportedPageArea)
            End If

            If aktualna_strona = 2 And CustomMarksDialog.sb_UNIWERSALNY.Value = True And CustomMarksDialog.EvenRightSwitch.Value = True And IsCropShown Then
                ' Same right-edge rule as above: after scaling, the BleedTopOffset width is
                ' subtracted so the mark ends at the configured offset.
                _DImportedPageArea = New ImportedPageArea(BackPageOverlay, (PaddingTop - Convert.ToSingle(CustomMarksDialog.EvenRightHorizontal.Value)) * UnitScale - BleedTopOffset, (PaddingLeft - Convert.ToSingle(CustomMarksDialog.EvenRightVertical.Value)) * UnitScale, 1.0F)
                _DImportedPageArea.Width = BleedTopOffset
                _DImportedPageArea.Height = PlateCropOffset
                _DImportedPageArea.Contents.ClipLeft = 0.0F
                _DImportedPageArea.Contents.ClipRight = 0.0F
                _DImportedPageArea.Contents.ClipTop = 0.0F
                _DImportedPageArea.Contents.ClipBottom = 0.0F
                ' This is the last possible element. After it the method ends with no further page
                ' changes or cleanup.
                ImpositionState.SourcePage.Elements.Add(_DImportedPageArea)
            End If

        End If

    End Sub
#End Region


End Class
End Namespace
