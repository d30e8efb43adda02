' Fills the fold-scheme combo box on Form_Glowna with entries chosen by the page count d, by
' ImpositionState.BlankCellText and by which binding checkboxes are ticked, then, unless settings
' are loading, restores a saved selection and recomputes the layout. Each d block first adds base
' entries for the two recognised BlankCellText values, then may clear the list and replace it when
' a duplicated-pages option is ticked, so the last matching override decides the final list. After
' the list is built, the ticked option is encoded into SettingsExporter.TotalPageCount. That
' number, with d and BlankCellText, forms the key used to look up a stored item index. The first
' word of the selected item then drives ComputeSheetLayout, and sheet calculation and the
' signature grid run only for a positive, even row total.
Imports App.Geometry
Imports SettingsExport

Namespace Imposition
Partial Module LayoutCalculator

    ''' <summary>
    ''' d is only acted on when it is 2, 4, 8, 12 or 16; any other value adds nothing to the list
    ''' and leaves LastMessageText unchanged, but the selection and recalculation steps below still
    ''' run when not loading.
    ''' </summary>
    Public Sub FillSchemaList(ByVal d As Integer)

        ' The list is rebuilt from empty on every call, so an item's index depends only on the Add
        ' order for the current inputs; saved indices in ImportedBookmarks rely on that order
        ' staying stable.
        My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Clear()

        If d = 2 Then

            ' LastMessageText is overwritten per d with a looked-up string followed by the skrotMB
            ' resource string.
            ImpositionState.LastMessageText = StringTable.StringTable.LookupString(101736) & My.Resources.ResourceStrings.skrotMB

            ' Both BlankCellText branches add the same two entries here; if BlankCellText matches
            ' neither lookup, the list for d = 2 stays empty.
            If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(76114)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(76154)))
            End If

            If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(76114)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(76154)))
            End If

        End If

        If d = 4 Then

            ' The d = 4 header text is set before any items are added, independent of which
            ' BlankCellText branch matches.
            ImpositionState.LastMessageText = StringTable.StringTable.LookupString(79052) & My.Resources.ResourceStrings.skrotMB

            If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(101746)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(101764)))
            End If

            If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then

                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(101746)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(101764)))

                ' The two identical conditions that follow add 76114 and then 76154, so with any
                ' of the three options ticked the list grows from two to four entries in that
                ' order.
                If My.Forms.Form_Glowna.BI_KlejonaAOA.Checked Or My.Forms.Form_Glowna.BI_KlejonaANA.Checked Or My.Forms.Form_Glowna.BI_KartkiPowieloneK.Checked Then
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(76114)))
                End If

                If My.Forms.Form_Glowna.BI_KlejonaAOA.Checked Or My.Forms.Form_Glowna.BI_KlejonaANA.Checked Or My.Forms.Form_Glowna.BI_KartkiPowieloneK.Checked Then
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(76154)))
                End If

            End If

            ' This override replaces whatever was added above; with the second BlankCellText value
            ' it yields four entries instead of three.
            If My.Forms.Form_Glowna.BI_StronyPowielone.Checked Then

                If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Clear()
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(77282)))
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(77304)))
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(77326)))
                End If

                If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Clear()
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(77282)))
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(77304)))
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(77326)))
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(101782)))

                End If

            End If

        End If

        If d = 8 Then

            ' For d = 8 the base list for the first BlankCellText value has four entries, growing
            ' to eight when KlejonaAOA or ZeszytowaAWA is ticked.
            ImpositionState.LastMessageText = StringTable.StringTable.LookupString(79042) & My.Resources.ResourceStrings.skrotMB

            If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then

                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(101804)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(101830)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(101856)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(101882)))

                If My.Forms.Form_Glowna.BI_KlejonaAOA.Checked Or My.Forms.Form_Glowna.BI_ZeszytowaAWA.Checked Then

                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(101908)))
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(101960)))
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102012)))
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102062)))
                End If

            End If

            ' The second BlankCellText value has its own four base entries; KlejonaAOA alone can
            ' reach seven, because it satisfies both conditions below, while ZeszytowaAWA alone
            ' gives six.
            If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then

                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102112)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102138)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102164)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102190)))

                If My.Forms.Form_Glowna.BI_KlejonaAOA.Checked Or My.Forms.Form_Glowna.BI_ZeszytowaAWA.Checked Then

                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102216)))
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102268)))
                End If

                ' Entry 101882 is shared with the first BlankCellText branch but appears here only
                ' for KlejonaAOA, placed last so earlier indices are unaffected.
                If My.Forms.Form_Glowna.BI_KlejonaAOA.Checked Then
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(101882)))
                End If

            End If

            ' Here the entry counts are reversed compared with d = 4: the first BlankCellText
            ' value gets five replacement entries and the second gets three.
            If My.Forms.Form_Glowna.BI_StronyPowielone.Checked Then

                If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Clear()

                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(77282)))
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(77304)))
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(77326)))
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(101782)))
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102320)))

                End If

                If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Clear()

                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(77282)))
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(77304)))
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(77326)))

                End If

            End If

            ' This check runs after the StronyPowielone override, so when both kinds of option are
            ' ticked this three-entry list is what remains.
            If My.Forms.Form_Glowna.BI_4Powielone.Checked Or My.Forms.Form_Glowna.BI_KartkiPowieloneK.Checked Or My.Forms.Form_Glowna.BI_SzytoKlejona4.Checked Then

                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Clear()
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(77282)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(77304)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(77326)))

            End If

        End If

        If d = 12 Then

            ' For d = 12 both BlankCellText branches add the same four base entries, but only the
            ' first also appends 102494.
            ImpositionState.LastMessageText = StringTable.StringTable.LookupString(76638) & My.Resources.ResourceStrings.skrotMB

            If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102342)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102380)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102418)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102456)))

                If My.Forms.Form_Glowna.BI_KlejonaAOA.Checked Or My.Forms.Form_Glowna.BI_ZeszytowaAWA.Checked Then
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(101908)))
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(101960)))
                End If

                ' 102494 is added after the optional pair, so its index is 4 without KlejonaAOA or
                ' ZeszytowaAWA and 6 with either of them.
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102494)))

            End If

            If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102342)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102380)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102418)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102456)))

                If My.Forms.Form_Glowna.BI_KlejonaAOA.Checked Or My.Forms.Form_Glowna.BI_ZeszytowaAWA.Checked Then
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(101908)))
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(101960)))
                End If

            End If

            ' Unlike d = 4 and d = 8, this override does not check BlankCellText, so it replaces
            ' the list even when BlankCellText matched neither value.
            If My.Forms.Form_Glowna.BI_StronyPowielone.Checked Then

                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Clear()
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(77282)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(77304)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(77326)))

            End If

            ' For d = 12 this last override leaves a single entry, so index 0 is the only valid
            ' selection.
            If My.Forms.Form_Glowna.BI_4Powielone.Checked Or My.Forms.Form_Glowna.BI_KartkiPowieloneK.Checked Or My.Forms.Form_Glowna.BI_SzytoKlejona4.Checked Then

                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Clear()
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(77282)))

            End If

        End If

        If d = 16 Then

            ' For d = 16 the first BlankCellText value starts with eight entries; the options
            ' below can add up to three more before the final 102998.
            ImpositionState.LastMessageText = StringTable.StringTable.LookupString(79030) & My.Resources.ResourceStrings.skrotMB

            If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6392) Then

                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102532)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102570)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102608)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102646)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102684)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102722)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102760)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102798)))

                ' With KlejonaAOA ticked the next entry is 102910 and with ZeszytowaAWA it is
                ' 102952; both can appear when both are ticked, so 102998 ends at index 9, 10 or
                ' 11.
                If My.Forms.Form_Glowna.BI_KlejonaAOA.Checked Or My.Forms.Form_Glowna.BI_ZeszytowaAWA.Checked Then
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102836)))
                End If

                If My.Forms.Form_Glowna.BI_KlejonaAOA.Checked Then
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102910)))
                End If

                If My.Forms.Form_Glowna.BI_ZeszytowaAWA.Checked Then
                    My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102952)))
                End If

                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(102998)))

            End If

            ' The second BlankCellText value gets six fixed entries with no dependence on the
            ' binding checkboxes.
            If ImpositionState.BlankCellText = StringTable.StringTable.LookupString(6296) Then
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(103036)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(103074)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(103112)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(103150)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(103188)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(103234)))
            End If

            ' As with d = 12, the overrides at the end of this block ignore BlankCellText and take
            ' precedence over both base lists.
            If My.Forms.Form_Glowna.BI_StronyPowielone.Checked Then

                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Clear()
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(77282)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(77304)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(77326)))

            End If

            If My.Forms.Form_Glowna.BI_4Powielone.Checked Or My.Forms.Form_Glowna.BI_KartkiPowieloneK.Checked Or My.Forms.Form_Glowna.BI_SzytoKlejona4.Checked Then

                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Clear()
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(77282)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(77304)))
                My.Forms.Form_Glowna.CBox_SchematFalcowania.Items.Add(DuplicateString(StringTable.StringTable.LookupString(77326)))

            End If

        End If

        ' While SettingsExporter.IsLoading is True, only the list is rebuilt; TotalPageCount, the
        ' selection and all layout recalculation are left alone.
        If SettingsExporter.IsLoading = False Then

            ' Each ticked option writes its own code from 1 to 9; the checks run in order, so if
            ' several are ticked the later one wins, and if none is ticked TotalPageCount keeps
            ' its previous value.
            If My.Forms.Form_Glowna.BI_KlejonaAOA.Checked Then SettingsExporter.TotalPageCount = 1
            If My.Forms.Form_Glowna.BI_ZeszytowaAWA.Checked Then SettingsExporter.TotalPageCount = 2
            If My.Forms.Form_Glowna.BI_SzytoKlejona.Checked Then SettingsExporter.TotalPageCount = 3
            If My.Forms.Form_Glowna.BI_KlejonaANA.Checked Then SettingsExporter.TotalPageCount = 4
            If My.Forms.Form_Glowna.BI_StronyPowielone.Checked Then SettingsExporter.TotalPageCount = 5
            If My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked Then SettingsExporter.TotalPageCount = 6
            If My.Forms.Form_Glowna.BI_4Powielone.Checked Then SettingsExporter.TotalPageCount = 7
            If My.Forms.Form_Glowna.BI_KartkiPowieloneK.Checked Then SettingsExporter.TotalPageCount = 8
            If My.Forms.Form_Glowna.BI_SzytoKlejona4.Checked Then SettingsExporter.TotalPageCount = 9

            ' LayoutLabel is reset to the same looked-up string that the BlankCellText branches
            ' compare against.
            ImpositionState.LayoutLabel = StringTable.StringTable.LookupString(6392)
            ' The flag stays False while SelectedIndex is assigned, so anything reading it during
            ' the selection change sees False.
            ImpositionState.IsWatermarkEnabled = False

            Try
                ' The key joins BlankCellText, d and TotalPageCount with separator 39972; for d =
                ' 8 and TotalPageCount = 5 it is BlankCellText, separator, "8", separator, "5",
                ' and the stored value is converted with CInt to an index.
                My.Forms.Form_Glowna.CBox_SchematFalcowania.SelectedIndex = CInt(SettingsExporter.ImportedBookmarks(ImpositionState.BlankCellText & StringTable.StringTable.LookupString(39972) & CStr(d) & StringTable.StringTable.LookupString(39972) & CStr(SettingsExporter.TotalPageCount)))
            Catch e As Exception
                ' Any exception from the lookup, the CInt conversion or an index beyond the
                ' rebuilt list falls back to the first entry.
                ImpositionState.IsWatermarkEnabled = False
                My.Forms.Form_Glowna.CBox_SchematFalcowania.SelectedIndex = 0
            End Try

            ' The flag is set back to True after the selection whichever path the Try took, so the
            ' layout steps below run on every non-loading call.
            ImpositionState.IsWatermarkEnabled = True

            If ImpositionState.IsWatermarkEnabled = False Then
            Else

                ' Mode is the selected item's text up to its first space, or the whole text if it
                ' has none; e.g. an item "A1 x" gives "A1".
                Mode = CloneText(CStr(My.Forms.Form_Glowna.CBox_SchematFalcowania.SelectedItem)).Split(" "c)(0)
                ComputeSheetLayout(Mode)

                ' With no files in DGW_ListaPlikowM the row total falls back to d, so an empty
                ' grid with d = 8 gives 8 and a grid of 6 rows gives 6.
                If My.Forms.Form_Glowna.DGW_ListaPlikowM.RowCount = 0 Then
                    SettingsExporter.RowTotal = d
                Else
                    SettingsExporter.RowTotal = My.Forms.Form_Glowna.DGW_ListaPlikowM.RowCount
                End If

                ' Below four rows, ZeszytowaAWA, ZeszytowaANA, SzytoKlejona, SzytoKlejona4 and
                ' 4Powielone only renumber the list and skip sheet calculation.
                If SettingsExporter.RowTotal < 4 Then

                    If My.Forms.Form_Glowna.BI_ZeszytowaAWA.Checked Or My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked Or My.Forms.Form_Glowna.BI_SzytoKlejona.Checked Or My.Forms.Form_Glowna.BI_SzytoKlejona4.Checked Or My.Forms.Form_Glowna.BI_4Powielone.Checked Then

                        My.Forms.Form_Glowna.PrzenumerujM()

                    Else

                        ' ValidatePageCount gates both steps; if it returns False, neither sheets
                        ' nor grid are rebuilt but the print area is still recalculated.
                        If ValidatePageCount() Then

                            ' CalculateSheets and BuildSignatureGrid each need a positive, even
                            ' row total: 6 passes, 3 or 0 does not.
                            If SettingsExporter.RowTotal > 0 And SettingsExporter.RowTotal Mod 2 = 0 Then
                                CalculateSheets()
                            End If

                            ' BuildSignatureGrid is called after CalculateSheets and under the
                            ' same condition, so it runs whenever CalculateSheets did and in that
                            ' order.
                            If SettingsExporter.RowTotal > 0 And SettingsExporter.RowTotal Mod 2 = 0 Then
                                BuildSignatureGrid()
                            End If

                        End If

                    End If

                Else

                    ' From four rows up, every option goes through ValidatePageCount, including
                    ' those that renumber instead when the total is below four.
                    If ValidatePageCount() Then

                        If SettingsExporter.RowTotal > 0 And SettingsExporter.RowTotal Mod 2 = 0 Then
                            CalculateSheets()
                        End If

                        If SettingsExporter.RowTotal > 0 And SettingsExporter.RowTotal Mod 2 = 0 Then
                            BuildSignatureGrid()
                        End If

                    End If

                End If

                ' The print area is recalculated after every non-loading call, whether or not
                ' sheets and the grid were rebuilt.
                SettingsExporter.RecalculatePrintArea()

            End If

        End If

    End Sub

End Module
End Namespace
