' Derives layout flags and emits per-item rows for an imposition layout, reading group size, mode
' and the binding checkboxes on the main form. ApplyGapOffset widens the shared print area for
' certain 12-page layouts. UpdateBindingFlags sets the exporter's IsDirty and IsLoadComplete
' flags, either from the chosen binding or from the parity of the plate grid. EmitItems walks the
' 1-based item arrays and hands each item to a row builder chosen by GroupSize and the item's
' kind. State passes through module fields such as GroupSize, ItemCount and the position arrays,
' and through ImpositionState and SettingsExporter, so each result depends on what earlier calls
' left there.
Imports App.ColorPatterns
Imports App.Geometry
Imports BindingLayout
Imports SettingsExport
Imports SignatureLayout

Namespace Imposition
Partial Module LayoutCalculator
    ''' <summary>
    ''' Vertical positions of the emitted items, read at index i together with XPositions,
    ''' ItemKinds, ItemNumbers and Labels. Because EmitItems reads indexes 1 to ItemCount, the array
    ''' must hold at least ItemCount + 1 elements.
    ''' </summary>
    Public YPositions() As Integer
    ''' <summary>
    ''' Adds the 12-page gap to PrintAreaWidth. It adds on every call without resetting, so calling
    ''' it twice for one layout adds the gap twice.
    ''' </summary>
    Public Sub ApplyGapOffset()
        ' Only 12-page groups get the gap; for every other GroupSize, PrintAreaWidth is left
        ' untouched.
        If GroupSize = 12 Then

            ' Outside the KR and V1416K modes, the width stays as it is.
            If Mode = "KR" Or Mode = "V1416K" Then

                ' If any one of these four bindings is checked, the gap is not added and the width
                ' is kept unchanged.
                If Form_Glowna.BI_4Powielone.Checked = True Or Form_Glowna.BI_StronyPowielone.Checked = True Or Form_Glowna.BI_KlejonaANA.Checked = True Or Form_Glowna.BI_ZeszytowaANA.Checked = True Then
                    ImpositionState.PrintAreaWidth = ImpositionState.PrintAreaWidth
                Else
                    ' The spin box value is added as is, so a width of 600 with a gap of 5 becomes
                    ' 605.
                    ImpositionState.PrintAreaWidth = ImpositionState.PrintAreaWidth + Form_Opcje.NUD_Odstep12.Value

                End If

            Else
                ImpositionState.PrintAreaWidth = ImpositionState.PrintAreaWidth
            End If

        End If

    End Sub


    ''' <summary>
    ''' Sets the two SettingsExporter flags, IsDirty and IsLoadComplete, from the side, group size
    ''' and binding, or else from plate parity. It then clears both flags when sb_WYCINKA is off.
    ''' Where no case matches, a flag keeps whatever value an earlier call gave it, so the result
    ''' can depend on call history.
    ''' </summary>
    Public Sub UpdateBindingFlags()
        ' On the WLACZONY tab, the flags come from the blank cell side, the group size and the
        ' binding checkboxes. On any other tab, they come from the parity of the plate grid.
        If SettingsExporter.ActiveSourceTab = "WLACZONY" Then
            ' Only "Lewa" and "Prawa" are handled here; any other text leaves both flags as they
            ' were before this step.
            Select Case ImpositionState.BlankCellText


                Case "Lewa"
                    Select Case GroupSize


                        ' Two-page groups clear both flags, whatever the binding or side.
                        Case 2
                            SettingsExporter.IsDirty = False
                            SettingsExporter.IsLoadComplete = False

                        ' Four-page groups clear IsDirty on both sides and let the binding decide
                        ' IsLoadComplete.
                        Case 4
                            SettingsExporter.IsDirty = False
                            ' The binding checks run in sequence with no Else, so when several
                            ' boxes are checked the last true one wins, and when none is checked
                            ' the flag keeps its previous value. KlejonaAOA, KlejonaANA and
                            ' StronyPowielone give True, and the other four bindings give False.
                            If Form_Glowna.BI_KlejonaAOA.Checked = True Then
                                SettingsExporter.IsLoadComplete = True
                            End If
                            If Form_Glowna.BI_ZeszytowaAWA.Checked = True Then
                                SettingsExporter.IsLoadComplete = False
                            End If
                            If Form_Glowna.BI_SzytoKlejona.Checked = True Then
                                SettingsExporter.IsLoadComplete = False
                            End If
                            If Form_Glowna.BI_KlejonaANA.Checked = True Then
                                SettingsExporter.IsLoadComplete = True
                            End If
                            If Form_Glowna.BI_StronyPowielone.Checked = True Then
                                SettingsExporter.IsLoadComplete = True
                            End If
                            If Form_Glowna.BI_ZeszytowaANA.Checked = True Then
                                SettingsExporter.IsLoadComplete = False
                            End If
                            If Form_Glowna.BI_4Powielone.Checked = True Then
                                SettingsExporter.IsLoadComplete = False
                            End If

                        ' For eight-page groups on the left side, IsLoadComplete is fixed at True
                        ' and IsDirty follows the binding, using the same True/False split as the
                        ' four-page case.
                        Case 8
                            SettingsExporter.IsLoadComplete = True
                            If Form_Glowna.BI_KlejonaAOA.Checked = True Then
                                SettingsExporter.IsDirty = True
                            End If
                            If Form_Glowna.BI_ZeszytowaAWA.Checked = True Then
                                SettingsExporter.IsDirty = False
                            End If
                            If Form_Glowna.BI_SzytoKlejona.Checked = True Then
                                SettingsExporter.IsDirty = False
                            End If
                            If Form_Glowna.BI_KlejonaANA.Checked = True Then
                                SettingsExporter.IsDirty = True
                            End If
                            If Form_Glowna.BI_StronyPowielone.Checked = True Then
                                SettingsExporter.IsDirty = True
                            End If
                            If Form_Glowna.BI_ZeszytowaANA.Checked = True Then
                                SettingsExporter.IsDirty = False
                            End If
                            If Form_Glowna.BI_4Powielone.Checked = True Then
                                SettingsExporter.IsDirty = False
                            End If
                        ' Twelve-page groups clear IsLoadComplete on both sides and let the
                        ' binding decide IsDirty.
                        Case 12
                            SettingsExporter.IsLoadComplete = False
                            If Form_Glowna.BI_KlejonaAOA.Checked = True Then
                                SettingsExporter.IsDirty = True
                            End If
                            If Form_Glowna.BI_ZeszytowaAWA.Checked = True Then
                                SettingsExporter.IsDirty = False
                            End If
                            If Form_Glowna.BI_SzytoKlejona.Checked = True Then
                                SettingsExporter.IsDirty = False
                            End If
                            If Form_Glowna.BI_KlejonaANA.Checked = True Then
                                SettingsExporter.IsDirty = True
                            End If
                            If Form_Glowna.BI_StronyPowielone.Checked = True Then
                                SettingsExporter.IsDirty = True
                            End If
                            If Form_Glowna.BI_ZeszytowaANA.Checked = True Then
                                SettingsExporter.IsDirty = False
                            End If
                            If Form_Glowna.BI_4Powielone.Checked = True Then
                                SettingsExporter.IsDirty = False
                            End If
                        ' Sixteen-page groups on the left side set both flags without looking at
                        ' the binding.
                        Case 16
                            SettingsExporter.IsDirty = True
                            SettingsExporter.IsLoadComplete = True

                    End Select

                ' This side behaves the same as "Lewa" for 2, 4 and 12 pages; only the 8-page and
                ' 16-page cases differ.
                Case "Prawa"
                    Select Case GroupSize


                        Case 2
                            SettingsExporter.IsDirty = False
                            SettingsExporter.IsLoadComplete = False

                        Case 4
                            SettingsExporter.IsDirty = False
                            If Form_Glowna.BI_KlejonaAOA.Checked = True Then
                                SettingsExporter.IsLoadComplete = True
                            End If
                            If Form_Glowna.BI_ZeszytowaAWA.Checked = True Then
                                SettingsExporter.IsLoadComplete = False
                            End If
                            If Form_Glowna.BI_SzytoKlejona.Checked = True Then
                                SettingsExporter.IsLoadComplete = False
                            End If
                            If Form_Glowna.BI_KlejonaANA.Checked = True Then
                                SettingsExporter.IsLoadComplete = True
                            End If
                            If Form_Glowna.BI_StronyPowielone.Checked = True Then
                                SettingsExporter.IsLoadComplete = True
                            End If
                            If Form_Glowna.BI_ZeszytowaANA.Checked = True Then
                                SettingsExporter.IsLoadComplete = False
                            End If
                            If Form_Glowna.BI_4Powielone.Checked = True Then
                                SettingsExporter.IsLoadComplete = False
                            End If
                        ' This mirrors the left-side 8-page case: here IsDirty is fixed at True
                        ' and IsLoadComplete follows the binding.
                        Case 8

                            SettingsExporter.IsDirty = True
                            If Form_Glowna.BI_KlejonaAOA.Checked = True Then
                                SettingsExporter.IsLoadComplete = True
                            End If
                            If Form_Glowna.BI_ZeszytowaAWA.Checked = True Then
                                SettingsExporter.IsLoadComplete = False
                            End If
                            If Form_Glowna.BI_SzytoKlejona.Checked = True Then
                                SettingsExporter.IsLoadComplete = False
                            End If
                            If Form_Glowna.BI_KlejonaANA.Checked = True Then
                                SettingsExporter.IsLoadComplete = True
                            End If
                            If Form_Glowna.BI_StronyPowielone.Checked = True Then
                                SettingsExporter.IsLoadComplete = True
                            End If
                            If Form_Glowna.BI_ZeszytowaANA.Checked = True Then
                                SettingsExporter.IsLoadComplete = False
                            End If
                            If Form_Glowna.BI_4Powielone.Checked = True Then
                                SettingsExporter.IsLoadComplete = False
                            End If
                        Case 12
                            SettingsExporter.IsLoadComplete = False
                            If Form_Glowna.BI_KlejonaAOA.Checked = True Then
                                SettingsExporter.IsDirty = True
                            End If
                            If Form_Glowna.BI_ZeszytowaAWA.Checked = True Then
                                SettingsExporter.IsDirty = False
                            End If
                            If Form_Glowna.BI_SzytoKlejona.Checked = True Then
                                SettingsExporter.IsDirty = False
                            End If
                            If Form_Glowna.BI_KlejonaANA.Checked = True Then
                                SettingsExporter.IsDirty = True
                            End If
                            If Form_Glowna.BI_StronyPowielone.Checked = True Then
                                SettingsExporter.IsDirty = True
                            End If
                            If Form_Glowna.BI_ZeszytowaANA.Checked = True Then
                                SettingsExporter.IsDirty = False
                            End If

                            If Form_Glowna.BI_4Powielone.Checked = True Then
                                SettingsExporter.IsDirty = False
                            End If
                        ' Unlike the left side, 16-page groups here fix only IsLoadComplete and
                        ' let the binding decide IsDirty. A GroupSize outside 2, 4, 8, 12 and 16
                        ' changes neither flag on either side.
                        Case 16

                            SettingsExporter.IsLoadComplete = True
                            If Form_Glowna.BI_KlejonaAOA.Checked = True Then
                                SettingsExporter.IsDirty = True
                            End If
                            If Form_Glowna.BI_ZeszytowaAWA.Checked = True Then
                                SettingsExporter.IsDirty = False
                            End If
                            If Form_Glowna.BI_SzytoKlejona.Checked = True Then
                                SettingsExporter.IsDirty = False
                            End If
                            If Form_Glowna.BI_KlejonaANA.Checked = True Then
                                SettingsExporter.IsDirty = True
                            End If
                            If Form_Glowna.BI_StronyPowielone.Checked = True Then
                                SettingsExporter.IsDirty = True
                            End If
                            If Form_Glowna.BI_ZeszytowaANA.Checked = True Then
                                SettingsExporter.IsDirty = False
                            End If
                            If Form_Glowna.BI_4Powielone.Checked = True Then
                                SettingsExporter.IsDirty = False
                            End If
                    End Select

                ' Left empty, so an unknown side text changes no flag.
                Case Else

            End Select
        Else
            ' An even column count sets IsLoadComplete and an odd one clears it. For example, 3
            ' columns and 2 rows give IsLoadComplete False and IsDirty True.
            If ImpositionState.PlateColumnsCount Mod 2 = 0 Then
                SettingsExporter.IsLoadComplete = True
            Else
                SettingsExporter.IsLoadComplete = False
            End If


            ' Row parity drives IsDirty in the same way; a count of zero counts as even.
            If ImpositionState.PlateRowCount Mod 2 = 0 Then
                SettingsExporter.IsDirty = True
            Else
                SettingsExporter.IsDirty = False
            End If

        End If


        ' This runs last on every path, so an off sb_WYCINKA overrides every flag set above.
        If Znaczniki_Wycinka.sb_WYCINKA.Value = False Then
            SettingsExporter.IsLoadComplete = False
            SettingsExporter.IsDirty = False
        End If
    End Sub

    ''' <summary>
    ''' Prepares the layout for D and R, then adds rows for each item from 1 to ItemCount, picking
    ''' the builder by GroupSize and the item's kind. An item whose kind equals GroupSize is added
    ''' as a full signature with its bare number. A smaller kind goes to a size-specific helper with
    ''' a combined label.
    ''' </summary>
    Public Sub EmitItems(D As Integer, R As Integer, kolor As String, rodzaj_znaku As String)
        Dim i As Integer = 0
        ' Runs first, with "0", before the optional CMYK01 and Slupek steps and before any item
        ' row is added.
        UpdateLayout(D, R, "0")
        ' InStr with CompareMethod.Text ignores case and returns 0 when the text is absent, so any
        ' kolor containing "cmyk01" in any case triggers BuildFromOrigin.
        If InStr(kolor, "CMYK01", CompareMethod.Text) > 0 Then
            BuildFromOrigin(D, R, FallbackText)

        End If


        ' Unlike the kolor test above, this comparison is exact and case-sensitive.
        If rodzaj_znaku = "Slupek" Then

            RebuildOutputColumns()

        End If


        ' The arrays are read from index 1; when ItemCount is 0, the loop body never runs.
        For i = 1 To ItemCount

            ' A GroupSize of 2, or any value not listed, adds no rows. Item kinds not listed under
            ' a case are skipped, for example a 12-page kind inside a 16-page group.
            Select Case GroupSize

                Case 16
                    If ItemKinds(i) = 16 Then
                        AddFullSignatureRows(XPositions(i), YPositions(i), ItemNumbers(i), kolor, "0")

                    End If

                    If ItemKinds(i) = 8 Then
                        ' Partial signatures get a label made of the number, "%", the label and
                        ' "|"; item number 3 with label "A" yields "3%A|".
                        BindingRowFormatter.AddEightPageRows(XPositions(i), YPositions(i), ItemNumbers(i) & "%" & Labels(i) & "|", kolor, "0")
                    End If
                    If ItemKinds(i) = 4 Then

                        BindingRowFormatter.AddFourPageRows(XPositions(i), YPositions(i), ItemNumbers(i) & "%" & Labels(i) & "|", kolor, "0")
                    End If

                Case 12
                    If ItemKinds(i) = 12 Then
                        AddFullSignatureRows(XPositions(i), YPositions(i), ItemNumbers(i), kolor, "0")

                    End If

                    If ItemKinds(i) = 8 Then
                        ' In 12-page groups, the partial kinds go to BindingColorizer instead of
                        ' BindingRowFormatter as in the 16-page case.
                        BindingColorizer.AddEightPageRows(XPositions(i), YPositions(i), ItemNumbers(i) & "%" & Labels(i) & "|", kolor, "0")
                    End If

                    If ItemKinds(i) = 4 Then

                        BindingColorizer.AddFourPageRows(XPositions(i), YPositions(i), ItemNumbers(i) & "%" & Labels(i) & "|", kolor, "0")
                    End If

                Case 8
                    If ItemKinds(i) = 8 Then
                        AddFullSignatureRows(XPositions(i), YPositions(i), ItemNumbers(i), kolor, "0")

                    End If

                    If ItemKinds(i) = 4 Then

                        ' In 8-page groups, only 4-page items take the partial path, through
                        ' LayoutBuilder.AddSheetRows.
                        LayoutBuilder.AddSheetRows(XPositions(i), YPositions(i), ItemNumbers(i) & "%" & Labels(i) & "|", kolor, "0")
                    End If

                ' Four-page groups have no partial kind, so only items of kind 4 are added.
                Case 4

                    If ItemKinds(i) = 4 Then
                        AddFullSignatureRows(XPositions(i), YPositions(i), ItemNumbers(i), kolor, "0")

                    End If

            End Select

        Next

    End Sub


End Module
End Namespace
