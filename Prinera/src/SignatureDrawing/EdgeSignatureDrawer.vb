' Chooses and runs the strip-drawing routines for a signature layout, and draws one strip
' rectangle onto the current PDF page. Each Print routine reads which BI_ checkboxes on
' Form_Glowna are checked and derives spacing values from Imposition.LayoutCalculator. It then
' picks a drawer by LayoutCalculator.GroupSize and passes it LG with those values.
' DrawStripRectangle reads shared state in App.Geometry.ImpositionState and the option forms,
' writes StripWidth and StripHeight back into that state, and appends its rectangle to
' ImpositionState.SourcePage.
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

    ''' <summary>
    ''' Derives two spacing parts and their total, then dispatches on GroupSize. The checkbox tests
    ''' run in a fixed order: AOA, ANA, SzytoKlejona4, then SzytoKlejona. When several are checked,
    ''' the later assignment wins.
    ''' </summary>
    Public Sub PrintGlueStrips(ByVal LG As Integer)

        Dim roznicaOdstepow1 As Integer = 0
        Dim roznicaOdstepow2 As Integer = 0

        ' AOA and ANA share FullGroupCount as the first part. ANA forces the second part to 0
        ' where AOA uses ExtraSheets.
        If Form_Glowna.BI_KlejonaAOA.Checked = True Then
            roznicaOdstepow1 = Imposition.LayoutCalculator.FullGroupCount
        End If
        If Form_Glowna.BI_KlejonaANA.Checked = True Then
            roznicaOdstepow1 = Imposition.LayoutCalculator.FullGroupCount
        End If
        If Form_Glowna.BI_KlejonaAOA.Checked = True Then
            roznicaOdstepow2 = Imposition.LayoutCalculator.ExtraSheets
        End If
        If Form_Glowna.BI_KlejonaANA.Checked = True Then
            roznicaOdstepow2 = 0
        End If



        If Form_Glowna.BI_SzytoKlejona4.Checked = True Then
            ' The "/" here is floating division and CInt rounds half to even. FullGroupCount 10
            ' with RowCount 4 gives 2.5, which becomes 2, while 7 over 2 gives 3.5, which becomes
            ' 4. A RowCount of 0 makes the quotient infinite or NaN, and CInt then throws.
            roznicaOdstepow1 = CInt(Imposition.LayoutCalculator.FullGroupCount / SettingsExport.SettingsExporter.RowCount)

        End If
        If Form_Glowna.BI_SzytoKlejona4.Checked = True Then
            roznicaOdstepow2 = Imposition.LayoutCalculator.ExtraSheets
        End If
        If Form_Glowna.BI_SzytoKlejona.Checked = True Then
            roznicaOdstepow1 = Imposition.LayoutCalculator.FoldCount
        End If
        If Form_Glowna.BI_SzytoKlejona.Checked = True Then
            roznicaOdstepow2 = Imposition.LayoutCalculator.BaseOffset
        End If

        ' For AOA and ANA the total comes straight from ItemCount rather than from the two parts.
        ' For the SzytoKlejona modes below it is their sum.
        Dim odstepTotal As Integer = 0
        If Form_Glowna.BI_KlejonaAOA.Checked = True Then
            odstepTotal = Imposition.LayoutCalculator.ItemCount
        End If
        If Form_Glowna.BI_KlejonaANA.Checked = True Then
            odstepTotal = Imposition.LayoutCalculator.ItemCount
        End If

        If Form_Glowna.BI_SzytoKlejona.Checked = True Then
            odstepTotal = roznicaOdstepow1 + roznicaOdstepow2
        End If
        If Form_Glowna.BI_SzytoKlejona4.Checked = True Then
            odstepTotal = roznicaOdstepow1 + roznicaOdstepow2
        End If


        ' Only group sizes 2, 4, 8, 12 and 16 have a drawer. Any other size draws nothing. With
        ' only ANA checked, neither block runs, so nothing is drawn even though the spacings were
        ' computed.
        If Form_Glowna.BI_KlejonaAOA.Checked = True Or Form_Glowna.BI_SzytoKlejona.Checked = True Then


            Select Case Imposition.LayoutCalculator.GroupSize
                Case 2
                    DrawSignatureMarks(LG, odstepTotal)
                Case 4
                    DrawEdgeMarks(LG, odstepTotal, roznicaOdstepow1, roznicaOdstepow2)
                Case 8
                    DrawAllMarks(LG, odstepTotal, roznicaOdstepow1, roznicaOdstepow2)
                Case 12
                    DrawTwelveGroupSignatureMarks(LG, odstepTotal)
                Case 16
                    DispatchMarkers(LG, odstepTotal, roznicaOdstepow1, roznicaOdstepow2)
            End Select

        End If


        ' This block is independent of the one above. If AOA or SzytoKlejona is checked together
        ' with SzytoKlejona4, both sets of marks are drawn. Group size 2 has no drawer here.
        If Form_Glowna.BI_SzytoKlejona4.Checked = True Then

            Select Case Imposition.LayoutCalculator.GroupSize
                Case 4
                    DrawSignatureMarks(LG, odstepTotal)
                Case 8
                    DrawEdgeSignatures2(LG, odstepTotal)
                Case 12
                    DrawSignatureMarkers(LG, odstepTotal)
                Case 16
                    DrawEdgeSignatures5(LG, odstepTotal)
            End Select



        End If


    End Sub

    ''' <summary>
    ''' Variant that also passes ZnacznikiList to its drawers. The first part is a single total per
    ''' mode, and the column and row values are kept separate. Drawing happens only for AOA or
    ''' SzytoKlejona and only for group sizes 4, 8 and 16.
    ''' </summary>
    Public Sub PrintGlueStripsWithText(ByVal LG As Integer, ByVal ZnacznikiList As String)

        Dim roznicaOdstepow1 As Integer = 0

        If Form_Glowna.BI_KlejonaAOA.Checked = True Then
            roznicaOdstepow1 = Imposition.LayoutCalculator.ItemCount
        End If
        If Form_Glowna.BI_SzytoKlejona.Checked = True Then
            ' For SzytoKlejona the total is FoldCount plus BaseOffset, the same sum
            ' PrintGlueStrips builds from its two parts.
            roznicaOdstepow1 = Imposition.LayoutCalculator.FoldCount + Imposition.LayoutCalculator.BaseOffset
        End If

        ' Both stay 0 when no listed checkbox is checked, and the drawers then receive zero
        ' spacing.
        Dim OdstepColumnXpagination As Integer = 0
        Dim OdstepRowkowXpagination As Integer = 0
        If Form_Glowna.BI_KlejonaAOA.Checked = True Then
            OdstepColumnXpagination = Imposition.LayoutCalculator.FullGroupCount

        End If
        If Form_Glowna.BI_KlejonaAOA.Checked = True Then
            OdstepRowkowXpagination = Imposition.LayoutCalculator.ExtraSheets


        End If
        If Form_Glowna.BI_SzytoKlejona4.Checked = True Then
            OdstepColumnXpagination = Imposition.LayoutCalculator.FullGroupCount
        End If
        If Form_Glowna.BI_SzytoKlejona4.Checked = True Then
            OdstepRowkowXpagination = Imposition.LayoutCalculator.ExtraSheets


        End If
        If Form_Glowna.BI_SzytoKlejona.Checked = True Then
            OdstepColumnXpagination = Imposition.LayoutCalculator.FoldCount
        End If
        If Form_Glowna.BI_SzytoKlejona.Checked = True Then
            OdstepRowkowXpagination = Imposition.LayoutCalculator.BaseOffset
        End If


        If Form_Glowna.BI_KlejonaAOA.Checked = True Or Form_Glowna.BI_SzytoKlejona.Checked = True Then

            Select Case Imposition.LayoutCalculator.GroupSize
                Case 4
                    DrawEdgeSignatures(LG, roznicaOdstepow1, OdstepColumnXpagination, OdstepRowkowXpagination, ZnacznikiList)
                Case 8
                    DrawSignatures(LG, roznicaOdstepow1, OdstepColumnXpagination, OdstepRowkowXpagination, ZnacznikiList)
                Case 16
                    Draw(LG, roznicaOdstepow1, ZnacznikiList)
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Same spacing derivation as PrintGlueStrips, with its own set of drawers. For SzytoKlejona4,
    ''' FullGroupCount is used undivided instead of being divided by RowCount.
    ''' </summary>
    Public Sub PrintSealStrips(ByVal LG As Integer)

        Dim roznicaOdstepow1 As Integer = 0
        Dim roznicaOdstepow2 As Integer = 0

        If Form_Glowna.BI_KlejonaAOA.Checked = True Then
            roznicaOdstepow1 = Imposition.LayoutCalculator.FullGroupCount
        End If
        If Form_Glowna.BI_KlejonaANA.Checked = True Then
            roznicaOdstepow1 = Imposition.LayoutCalculator.FullGroupCount
        End If
        If Form_Glowna.BI_KlejonaAOA.Checked = True Then
            roznicaOdstepow2 = Imposition.LayoutCalculator.ExtraSheets
        End If
        If Form_Glowna.BI_KlejonaANA.Checked = True Then
            roznicaOdstepow2 = 0
        End If



        If Form_Glowna.BI_SzytoKlejona4.Checked = True Then
            roznicaOdstepow1 = Imposition.LayoutCalculator.FullGroupCount
        End If
        If Form_Glowna.BI_SzytoKlejona4.Checked = True Then
            roznicaOdstepow2 = Imposition.LayoutCalculator.ExtraSheets
        End If
        If Form_Glowna.BI_SzytoKlejona.Checked = True Then
            roznicaOdstepow1 = Imposition.LayoutCalculator.FoldCount
        End If
        If Form_Glowna.BI_SzytoKlejona.Checked = True Then
            roznicaOdstepow2 = Imposition.LayoutCalculator.BaseOffset
        End If

        Dim odstepTotal As Integer = 0
        If Form_Glowna.BI_KlejonaAOA.Checked = True Then
            odstepTotal = Imposition.LayoutCalculator.ItemCount
        End If
        If Form_Glowna.BI_KlejonaANA.Checked = True Then
            odstepTotal = Imposition.LayoutCalculator.ItemCount
        End If

        If Form_Glowna.BI_SzytoKlejona.Checked = True Then
            odstepTotal = roznicaOdstepow1 + roznicaOdstepow2
        End If
        If Form_Glowna.BI_SzytoKlejona4.Checked = True Then
            odstepTotal = roznicaOdstepow1 + roznicaOdstepow2
        End If


        ' The dispatch shape mirrors PrintGlueStrips: sizes 2 to 16 for AOA or SzytoKlejona.
        If Form_Glowna.BI_KlejonaAOA.Checked = True Or Form_Glowna.BI_SzytoKlejona.Checked = True Then


            Select Case Imposition.LayoutCalculator.GroupSize
                Case 2
                    DrawSignatureMarkers2(LG, odstepTotal)
                Case 4
                    MarkEdgeSignatures(LG, odstepTotal, roznicaOdstepow1, roznicaOdstepow2)
                Case 8
                    ApplyMarkings(LG, odstepTotal, roznicaOdstepow1, roznicaOdstepow2)
                Case 12
                    DrawSignatureMarks2(LG, odstepTotal)
                Case 16
                    MarkAll(LG, odstepTotal, roznicaOdstepow1, roznicaOdstepow2)
            End Select

        End If

        ' The SzytoKlejona4 drawers cover sizes 4, 8, 12 and 16, and this block runs independently
        ' of the block above.
        If Form_Glowna.BI_SzytoKlejona4.Checked = True Then

            Select Case Imposition.LayoutCalculator.GroupSize
                Case 4
                    DrawEdgeSignatures6(LG, odstepTotal)
                Case 8
                    DrawEdgeSignatures3(LG, odstepTotal)
                Case 12
                    DrawSignatureEdges(LG, odstepTotal)
                Case 16
                    DrawSignatureMarkers3(LG, odstepTotal)
            End Select



        End If


    End Sub

    ''' <summary>
    ''' Draws one strip that is a full column wide and nud_PasekKlejowy tall. It is centred
    ''' vertically on the boundary below row ileWPednerazie and shifted down by odstepOdBrzegu.
    ''' Coordinates are built in the settings' units and scaled by UnitScale only when the rectangle
    ''' is created.
    ''' </summary>
    Public Sub DrawStripRectangle(ByVal ileWPionie As Integer, ByVal ileWPednerazie As Integer, ByVal odstepOdBrzegu As Single)

        Dim odstepCiecia = CSng(Znaczniki_Sygnatura.nud_PasekKlejowy.Value)
        ' A strip height of zero or less means no strip, so nothing is added to the page.
        If odstepCiecia > 0 Then

            Dim XX As Single
            Dim Zz As Single

            ' Zz is the vertical shift from the colour bar. Only a bar on top alone gives a
            ' positive shift of bar height plus nud_OdsuniecieBrodzikow. A bar on the bottom gives
            ' a negative value that is clamped to 0 below. Both bars on leaves Zz at its default
            ' 0.
            If Znaczniki_Paski.SB_PasekNaGorze.Value = False And Znaczniki_Paski.SB_PasekNaDole.Value = False Then
                Zz = 0
            End If
            If Znaczniki_Paski.SB_PasekNaGorze.Value = True And Znaczniki_Paski.SB_PasekNaDole.Value = False Then
                Zz = SettingsExport.SettingsExporter.ColorBarHeightMm + CSng(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
            End If
            If Znaczniki_Paski.SB_PasekNaGorze.Value = False And Znaczniki_Paski.SB_PasekNaDole.Value = True Then
                Zz = -(SettingsExport.SettingsExporter.ColorBarHeightMm + CSng(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value))
            End If

            If Zz < 0 Then
                Zz = 0
            End If

            ' When strip marks are switched off on the main form, the bar shift is dropped
            ' regardless of bar position.
            If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = False Then
                Zz = 0
            End If

            ' At 90 and 270 the two guide offsets swap roles as width and height. Any other
            ' StackIndex leaves StripWidth and StripHeight as they were from earlier state.
            If App.Geometry.ImpositionState.StackIndex = 0 Or App.Geometry.ImpositionState.StackIndex = 180 Then
                App.Geometry.ImpositionState.StripWidth = App.Geometry.ImpositionState.GuideOffsetG
                App.Geometry.ImpositionState.StripHeight = App.Geometry.ImpositionState.GuideOffsetH
            End If
            If App.Geometry.ImpositionState.StackIndex = 90 Or App.Geometry.ImpositionState.StackIndex = 270 Then
                App.Geometry.ImpositionState.StripWidth = App.Geometry.ImpositionState.GuideOffsetH
                App.Geometry.ImpositionState.StripHeight = App.Geometry.ImpositionState.GuideOffsetG
            End If

            Dim Minus As Single
            ' The extra horizontal shift applies only to group size 12 in mode "MUSTar". It takes
            ' NUD_Odstep12 as a number.
            If Imposition.LayoutCalculator.GroupSize = 12 And Imposition.LayoutCalculator.Mode = "MUSTar" Then
                Minus = Form_Opcje.NUD_Odstep12.Value
            Else
                Minus = 0
            End If

            XX = App.Geometry.ImpositionState.StripWidth

            Dim WartoscX, WartoscY As Single

            ' The term ileWPionie times StripWidth minus XX is the left edge of a 1-based column.
            ' Columns past half of CurrentMode also get XPosition. With CurrentMode 4, column 3
            ' exceeds 2 and starts at margin + CropOffsetLeft + 2 widths + XPosition. With
            ' CurrentMode 5 the half is 2.5.
            If ileWPionie > Imposition.LayoutCalculator.CurrentMode / 2 Then
                WartoscX = My.Settings.MarginesLewy + App.Geometry.ImpositionState.CropOffsetLeft + (ileWPionie * App.Geometry.ImpositionState.StripWidth) - XX + SettingsExport.SettingsExporter.XPosition + Minus
            End If
            If ileWPionie <= Imposition.LayoutCalculator.CurrentMode / 2 Then
                WartoscX = My.Settings.MarginesLewy + App.Geometry.ImpositionState.CropOffsetLeft + (ileWPionie * App.Geometry.ImpositionState.StripWidth) - XX + Minus
            End If

            ' Rows below the halfway row add the full StripHeightLimit, and rows above it add
            ' none. Subtracting half the strip height centres the strip on the row line.
            If ileWPednerazie > App.Geometry.ImpositionState.RemainingPageCount / 2 Then
                WartoscY = App.Geometry.ImpositionState.ComputedBaseOffset + My.Settings.MarginesGorny + SettingsExport.SettingsExporter.StripHeightLimit + Zz + (App.Geometry.ImpositionState.StripHeight * ileWPednerazie) - (odstepCiecia / 2)
            End If
            If ileWPednerazie < App.Geometry.ImpositionState.RemainingPageCount / 2 Then
                WartoscY = App.Geometry.ImpositionState.ComputedBaseOffset + My.Settings.MarginesGorny + Zz + (App.Geometry.ImpositionState.StripHeight * ileWPednerazie) - (odstepCiecia / 2)
            End If
            ' This exact match is possible only when RemainingPageCount is even. For example, with
            ' 4 pages, row 2 adds half of StripHeightLimit. With an odd count every row falls into
            ' one of the two cases above.
            If ileWPednerazie = App.Geometry.ImpositionState.RemainingPageCount / 2 Then
                WartoscY = App.Geometry.ImpositionState.ComputedBaseOffset + My.Settings.MarginesGorny + (SettingsExport.SettingsExporter.StripHeightLimit / 2) + Zz + (App.Geometry.ImpositionState.StripHeight * ileWPednerazie) - (odstepCiecia / 2)
            End If

            ' Width XX and height odstepCiecia are scaled by the same UnitScale as the position,
            ' so the strip keeps its proportions. It is drawn in Form_PasekWykonaj.cmykWhite.
            App.Geometry.ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle((WartoscX) * SettingsExport.SettingsExporter.UnitScale, (WartoscY + odstepOdBrzegu) * SettingsExport.SettingsExporter.UnitScale, XX * SettingsExport.SettingsExporter.UnitScale, odstepCiecia * SettingsExport.SettingsExporter.UnitScale, 0, Form_PasekWykonaj.cmykWhite))

        End If


    End Sub

End Module
End Namespace
