' Draws cut-line centre markers onto ImpositionState.SourcePage for one sheet as DynamicPDF Line
' elements. Positions are built from the margins in My.Settings, the per-cell offsets, widths and
' heights in the SettingsExporter and ImpositionState grids, and half of ProcessedPageCount or
' RemainingPageCount. Every grid is also indexed by the zero-based sheet number, and each position
' is multiplied by SettingsExporter.UnitScale. Marker on/off switches, length and thickness are
' read from the Znaczniki_Wycinka form controls, so those controls must hold their values before
' the call. Vertical markers are handled first, then horizontal ones, each under its own gate.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports O2S.Components.PDFRender4NET
Imports System.Security.Cryptography
Imports ceTe.DynamicPDF.Forms
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

#Region "Metody"

#Region "Ściągnięte RysujZnacznikiWycinki"
    ''' <summary>
    ''' Strona_p_n is one-based: every grid lookup uses Strona_p_n - 1 as its second index, so sheet
    ''' 1 reads index 0. The method only adds elements to SourcePage and returns nothing.
    ''' </summary>
    Public Sub RysujZnacznikiWycinki_Normal(Strona_p_n As Integer)


        ' When the active source tab matches the looked-up string and gripper single mode is off,
        ' both counters are overwritten with the plate's column and row counts. The positions
        ' below then come from the middle of the full plate grid.
        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
            If ImpositionState.IsGripperSingleMode = False Then
                ImpositionState.ProcessedPageCount = ImpositionState.PlateColumnsCount
                ImpositionState.RemainingPageCount = ImpositionState.PlateRowCount
            End If
        End If

        ' Shared scratch coordinates that the branches below reassign before adding each line.
        Dim WspX As Single, WspY As Single

        'Jeżeli jest właczone zaznaczanie wycinki w pionie to;
        If SettingsExporter.IsLoadComplete Then
            ' VB's And does not short-circuit, so both Value and Enabled are read every time; both
            ' must be true.
            If My.Forms.Znaczniki_Wycinka.sb_ZaznaczSrodekWycinkiPionowej.Value And My.Forms.Znaczniki_Wycinka.sb_ZaznaczSrodekWycinkiPionowej.Enabled = True Then
                ' Without print-area marking, the vertical marker is a short tick whose Y depends
                ' on the parity of RemainingPageCount.
                If My.Forms.Znaczniki_Wycinka.sb_ZnacznikPoleZadruku.Value = False Then
                    'Zapisywanie 1 polowa lewy dolny
                    If ImpositionState.RemainingPageCount Mod 2 = 0 Then
                        ' X is the end of column c (its offset plus its width) plus the margins,
                        ' then plus CellWidthGrid and half of XPosition, all scaled. c =
                        ' CInt(ProcessedPageCount / 2) rounds half to even, so counts of 3, 4 and
                        ' 5 all give 2.
                        WspX = (My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (SettingsExporter.ColumnOffsets(CInt(ImpositionState.ProcessedPageCount / 2), Strona_p_n - 1) + SettingsExporter.ColumnWidths(CInt(ImpositionState.ProcessedPageCount / 2), Strona_p_n - 1))) * SettingsExporter.UnitScale
                        WspX = WspX + CSng((ImpositionState.CellWidthGrid(CInt(ImpositionState.ProcessedPageCount / 2), Strona_p_n - 1) + SettingsExporter.XPosition / 2) * SettingsExporter.UnitScale)
                        ' Y is built the same way from row r = CInt(RemainingPageCount / 2), using
                        ' CellHeightGrid and half of StripHeightLimit. An even count of 6 gives r
                        ' = 3.
                        WspY = (My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + (SettingsExporter.RowOffsets(CInt(ImpositionState.RemainingPageCount / 2), Strona_p_n - 1) + SettingsExporter.RowHeights(CInt(ImpositionState.RemainingPageCount / 2), Strona_p_n - 1))) * SettingsExporter.UnitScale
                        WspY = WspY + CSng((ImpositionState.CellHeightGrid(CInt(ImpositionState.RemainingPageCount / 2), Strona_p_n - 1) + SettingsExporter.StripHeightLimit / 2) * SettingsExporter.UnitScale)
                        ' NumericUpDown values are Decimal, hence Decimal.Divide. The tick runs
                        ' half the configured length above and below Y: a length of 10 at
                        ' UnitScale 1 spans Y-5 to Y+5.
                        ImpositionState.SourcePage.Elements.Add(New Line(WspX, WspY - Decimal.Divide(My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiDlugosc.Value, 2) * SettingsExporter.UnitScale, WspX, WspY + Decimal.Divide(My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiDlugosc.Value, 2) * SettingsExporter.UnitScale, My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value, My.Forms.Znaczniki_Wycinka.KZW))
                    End If
                    'Zapisywanie 1 polowa lewy gorny
                    If ImpositionState.RemainingPageCount Mod 2 = 1 Then
                        ' X is computed exactly as in the even case; only Y differs.
                        WspX = (My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (SettingsExporter.ColumnOffsets(CInt(ImpositionState.ProcessedPageCount / 2), Strona_p_n - 1) + SettingsExporter.ColumnWidths(CInt(ImpositionState.ProcessedPageCount / 2), Strona_p_n - 1))) * SettingsExporter.UnitScale
                        WspX = WspX + CSng((ImpositionState.CellWidthGrid(CInt(ImpositionState.ProcessedPageCount / 2), Strona_p_n - 1) + SettingsExporter.XPosition / 2) * SettingsExporter.UnitScale)
                        ' An odd remaining count puts the mark halfway down PrintAreaHeight, below the
                        ' top margin and gripper clearance.
                        WspY = (My.Settings.MarginesGorny + ImpositionState.GripperClearance + ImpositionState.PrintAreaHeight / 2) * SettingsExporter.UnitScale
                        ' Same vertical tick as in the even case, centred on the mid-height of the
                        ' print area.
                        ImpositionState.SourcePage.Elements.Add(New Line(WspX, WspY - Decimal.Divide(My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiDlugosc.Value, 2) * SettingsExporter.UnitScale, WspX, WspY + Decimal.Divide(My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiDlugosc.Value, 2) * SettingsExporter.UnitScale, My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value, My.Forms.Znaczniki_Wycinka.KZW))
                    End If
                End If

                ' Print-area marking replaces the short tick with a full-height line at the same
                ' X.
                If My.Forms.Znaczniki_Wycinka.sb_ZnacznikPoleZadruku.Value Then
                    WspX = (My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (SettingsExporter.ColumnOffsets(CInt(ImpositionState.ProcessedPageCount / 2), Strona_p_n - 1) + SettingsExporter.ColumnWidths(CInt(ImpositionState.ProcessedPageCount / 2), Strona_p_n - 1))) * SettingsExporter.UnitScale
                    WspX = WspX + CSng((ImpositionState.CellWidthGrid(CInt(ImpositionState.ProcessedPageCount / 2), Strona_p_n - 1) + SettingsExporter.XPosition / 2) * SettingsExporter.UnitScale)
                    ' WspY stays unscaled here and is scaled inside the Line call, unlike in the
                    ' tick branches.
                    WspY = My.Settings.MarginesGorny + ImpositionState.GripperClearance
                    ' This line spans the whole PrintAreaHeight band. Only the thickness setting
                    ' applies, not the length.
                    ImpositionState.SourcePage.Elements.Add(New Line(WspX, WspY * SettingsExporter.UnitScale, WspX, (WspY + ImpositionState.PrintAreaHeight) * SettingsExporter.UnitScale, My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value, My.Forms.Znaczniki_Wycinka.KZW))

                End If
            End If
        End If

        'Jeżeli jest właczone zaznaczanie wycinki obszaru w poziomie to;
        If SettingsExporter.IsDirty Then
            ' Horizontal markers are gated by SettingsExporter.IsDirty and by their own switch,
            ' which must be both on and enabled.
            If My.Forms.Znaczniki_Wycinka.sb_ZaznaczSrodekWycinkiPoziomej.Value And My.Forms.Znaczniki_Wycinka.sb_ZaznaczSrodekWycinkiPoziomej.Enabled = True Then
                ' With print-area marking off, the horizontal tick's Y always comes from the row
                ' grid, and X depends on parity.
                If My.Forms.Znaczniki_Wycinka.sb_ZnacznikPoleZadruku.Value = False Then
                    ' The parity of ProcessedPageCount picks X, which mirrors the vertical case
                    ' with the axes swapped.
                    If ImpositionState.ProcessedPageCount Mod 2 = 0 Then
                        'Zapisywanie 1 polowa lewy dolny
                        WspX = (My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (SettingsExporter.ColumnOffsets(CInt(ImpositionState.ProcessedPageCount / 2), Strona_p_n - 1) + SettingsExporter.ColumnWidths(CInt(ImpositionState.ProcessedPageCount / 2), Strona_p_n - 1))) * SettingsExporter.UnitScale
                        WspX = WspX + CSng((ImpositionState.CellWidthGrid(CInt(ImpositionState.ProcessedPageCount / 2), Strona_p_n - 1) + SettingsExporter.XPosition / 2) * SettingsExporter.UnitScale)
                    End If
                    ' An odd count puts X at half of PrintAreaWidth past the left margin plus
                    ' ScaleX.
                    If ImpositionState.ProcessedPageCount Mod 2 = 1 Then
                        'Zapisywanie 1 polowa prawy gorny
                        WspX = (My.Settings.MarginesLewy + ImpositionState.ScaleX + ImpositionState.PrintAreaWidth / 2) * SettingsExporter.UnitScale
                    End If
                    ' Y is the same row-grid position that the even vertical tick uses.
                    WspY = (My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + (SettingsExporter.RowOffsets(CInt(ImpositionState.RemainingPageCount / 2), Strona_p_n - 1) + SettingsExporter.RowHeights(CInt(ImpositionState.RemainingPageCount / 2), Strona_p_n - 1))) * SettingsExporter.UnitScale
                    WspY = WspY + CSng((ImpositionState.CellHeightGrid(CInt(ImpositionState.RemainingPageCount / 2), Strona_p_n - 1) + SettingsExporter.StripHeightLimit / 2) * SettingsExporter.UnitScale)
                    ' The horizontal tick extends half the configured length to the left and right
                    ' of X, at height Y.
                    ImpositionState.SourcePage.Elements.Add(New Line(WspX - Decimal.Divide(My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiDlugosc.Value, 2) * SettingsExporter.UnitScale, WspY, WspX + Decimal.Divide(My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiDlugosc.Value, 2) * SettingsExporter.UnitScale, WspY, My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value, My.Forms.Znaczniki_Wycinka.KZW))
                End If

                ' Print-area marking draws one line across the whole print width at the grid row's
                ' Y.
                If My.Forms.Znaczniki_Wycinka.sb_ZnacznikPoleZadruku.Value Then
                    ' WspX stays unscaled here and is multiplied by UnitScale inside the Line
                    ' call, while WspY below is already scaled.
                    WspX = My.Settings.MarginesLewy + ImpositionState.ScaleX
                    WspY = (My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + (SettingsExporter.RowOffsets(CInt(ImpositionState.RemainingPageCount / 2), Strona_p_n - 1) + SettingsExporter.RowHeights(CInt(ImpositionState.RemainingPageCount / 2), Strona_p_n - 1))) * SettingsExporter.UnitScale
                    WspY = WspY + CSng((ImpositionState.CellHeightGrid(CInt(ImpositionState.RemainingPageCount / 2), Strona_p_n - 1) + SettingsExporter.StripHeightLimit / 2) * SettingsExporter.UnitScale)
                    ' The line spans PrintAreaWidth from the left edge of the print area. As with
                    ' the vertical print-area line, only the thickness setting applies, not the
                    ' length.
                    ImpositionState.SourcePage.Elements.Add(New Line(WspX * SettingsExporter.UnitScale, WspY, (WspX + ImpositionState.PrintAreaWidth) * SettingsExporter.UnitScale, WspY, My.Forms.Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value, My.Forms.Znaczniki_Wycinka.KZW))
                End If

            End If
        End If
    End Sub
#End Region
#End Region


End Class
End Namespace
