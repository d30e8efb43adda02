' Keeps the shared, mutable layout state for imposition as public module fields, and holds the
' routines that fill that state from the main form and the source file. ResetGridDefaults returns
' the layout to a single cell. ConvertSourceToPdf turns a non-PDF image into a one-page PDF
' through the bitmap conversion dialog, then opens the PDF to record its page count, names and
' PDF/X status. Before saving, it loops on TryPrepareOutputFile, which reports through
' IsOutputFileLocked whether to retry or give up. ApplyPaperMargins first calls ComputeCutOffset,
' because ComputedMarginOffset feeds its formulas. It then writes margins into My.Settings in
' offset mode, or odd and even edge offsets into SettingsExporter otherwise.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Imaging
Imports ceTe.DynamicPDF.Merger
Imports System.IO
Imports Imposition
Imports SettingsExport

Namespace App.Geometry
Partial Module ImpositionState
    ''' <summary>
    ''' Added to the last-cut shift in ApplyPaperMargins, but only when the margins marker button on
    ''' the main form is checked.
    ''' </summary>
    Public MarkOffsetMargin As Integer = 0
    Public MarkLineWidth As Single = 0
    Public DefaultLabelText As String = ""
    ''' <summary>
    ''' Set by ConvertSourceToPdf to the path it ends up inspecting, which is the generated PDF when
    ''' an image was converted.
    ''' </summary>
    Public LastOpenedFile As String = ""
    Public PendingFilePath As String = ""


    Public IsCropMarksEnabled As Boolean = False
    Public IsBleedEnabled As Boolean = False

    Public ProcessingStatusText As String
    Public TrimOffsetLeft As Single
    Public TrimOffsetTop As Single


    Public IsDuplexSheet As Boolean = False
    Public AuxiliaryIndex As Integer = 0
    ''' <summary>
    ''' Set by ConvertSourceToPdf from the opened PDF, and reset to False before each check.
    ''' </summary>
    Public IsPdfXCompliant As Boolean = False
    Public ColumnCount As Integer = 0
    ''' <summary>
    ''' Written by ComputeCutOffset. It first takes the largest of the four cut values of the active
    ''' tab, then may be lowered to the smallest value whose edge matches an orientation found in
    ''' the layout.
    ''' </summary>
    Public MaxCutOffset As Single = 0

    ''' <summary>
    ''' ComputedBaseOffset plus MaxCutOffset when the gripper option is on, and 0 when it is off.
    ''' ApplyPaperMargins subtracts it from bottom margins and adds it to top margins.
    ''' </summary>
    Public ComputedMarginOffset As Single = 0

    ''' <summary>
    ''' When True, both ComputeCutOffset and ApplyPaperMargins ignore the per-cell orientations and
    ''' use the NUD_Sl_i value alone.
    ''' </summary>
    Public IsGripperSingleMode As Boolean = False
    Public ExportFolderName As String = ""
    Public ExportFileSuffix As String = ""


    Public ColorProfileName As String
    Public PrinterProfileName As String

    ''' <summary>
    ''' The bounds of 1 on each axis give indices 0 and 1 per dimension, so eight cells until the
    ''' array is re-dimensioned.
    ''' </summary>
    Public CropMarkGrid(,,) As Integer = New Integer(1, 1, 1) {}
    ''' <summary>
    ''' Bound 15 means sixteen flags, indexed 0 to 15.
    ''' </summary>
    Public ArrangementFlags(15) As Boolean

    ''' <summary>
    ''' Used as the third index into CutMarkFlagGrid in ComputeCutOffset, so it has to stay within
    ''' that array's bound of 15.
    ''' </summary>
    Public ActiveSheetIndex As Integer = 1
    ''' <summary>
    ''' Each of the four CMYK components is set to 1; this colour serves as the alternate for the
    ''' spot ink below.
    ''' </summary>
    Public BlackCmykColor As ceTe.DynamicPDF.CmykColor = New ceTe.DynamicPDF.CmykColor(1, 1, 1, 1)
    ''' <summary>
    ''' A named spot ink whose name comes from the string table and whose alternate is the full CMYK
    ''' colour above.
    ''' </summary>
    Public CutMarkInk As ceTe.DynamicPDF.SpotColorInk = New SpotColorInk(StringTable.LookupString(45980), BlackCmykColor)
    ''' <summary>
    ''' This and CutMarkSpotColor are two separate SpotColor objects with tint 1 that share the same
    ''' ink, so changing the ink affects both.
    ''' </summary>
    Public RegistrationColor As ceTe.DynamicPDF.SpotColor = New ceTe.DynamicPDF.SpotColor(1, CutMarkInk)
    Public CutMarkSpotColor As ceTe.DynamicPDF.SpotColor = New ceTe.DynamicPDF.SpotColor(1, CutMarkInk)

    Public OutputDirectory As String
    Public OutputFilePrefix As String
    Public TemplateName As String

    Public IsRotated As Boolean = False
    Public IsMirrored As Boolean = False
    Public ProductCode As String = ""

    Public RowsPerPage As Integer


    Public ColumnsPerPage As Integer
    ''' <summary>
    ''' Added to bottom margins and subtracted from top margins in the offset-mode formulas of
    ''' ApplyPaperMargins.
    ''' </summary>
    Public ExtraGripMargin As Single = 0

    Public IsAutoRotate As Boolean = True

    ''' <summary>
    ''' Written by TryPrepareOutputFile. When that call fails, True tells ConvertSourceToPdf to
    ''' abandon the save and False tells it to retry.
    ''' </summary>
    Public IsOutputFileLocked As Boolean = False
    ''' <summary>
    ''' These template arrays start with a single element at index 0. ApplyPaperMargins reads
    ''' TemplateWidthList and TemplateHeightList at the combo index plus one, so they must be grown
    ''' before that lookup is made.
    ''' </summary>
    Public TemplateNamesA(0) As String
    Public TemplateNamesB(0) As String
    Public TemplateNamesC(0) As String
    Public TemplateNamesD(0) As String

    Public TemplateNamesE(0) As String

    Public TemplateWidthList(0) As String
    Public TemplateHeightList(0) As String
    Public TemplateNamesF(0) As String
    Public TemplateEnabledFlags(0) As Boolean
    Public TemplateLabelsA(0) As String
    Public TemplateLabelsB(0) As String
    Public TemplateLabelsC(0) As String
    Public TemplateLabelsD(0) As String
    Public TemplateVisibleFlags(0) As Boolean

    Public ActivePageSizeName As String
    Public PageWidthMm As Single
    Public PageHeightMm As Single
    Public SheetWidthMm As Single
    Public SheetHeightMm As Single
    Public BleedWidth As Single
    Public BleedHeight As Single
    Public GripperWidth As Single
    Public GripperHeight As Single
    Public PagesAcross As Integer
    Public PagesDown As Integer

    Public IsSplitPages As Boolean = False
    Public StartPageOffset As Integer = 0
    Public FirstPageNumber As Integer = 1
    Public PageStep As Integer = 1


    Public RecentFilesList As New List(Of String)

    Public SkippedFilesList As New List(Of String)

    Public IsProcessingCanceled As Boolean = False


    Public ToolbarButtons(3) As DevComponents.DotNetBar.ButtonX
    Public ToolbarButtonLabels(3) As String
    Public OptionCheckBoxes(10) As DevComponents.DotNetBar.Controls.CheckBoxX
    Public OptionCheckStates(10) As Boolean
    Public OptionCheckLabels(10) As String

    Public IsPrintingInProgress As Boolean = False
    Public IsPreviewVisible As Boolean = False
    Public IsAutoSaveOn As Boolean = False
    Public HasUnsavedChanges As Boolean = False
    Public IsSingleSided As Boolean = False
    Public IsCutBeforeFold As Boolean = False
    Public IsRegistrationShown As Boolean = False
    Public IsCropShown As Boolean = False
    Public LeftInnerMargin As Single
    Public RightInnerMargin As Single
    Public TopOuterMargin As Single
    Public BottomOuterMargin As Single
    ''' <summary>
    ''' Multiplied by SettingsExporter.ScaleFactor, rounded to five decimals and added to the paper
    ''' width before halving, in the centred offset-mode margin variants.
    ''' </summary>
    Public PaperWidthDelta As Single
    Public ContentOffsetX As Single
    Public ContentOffsetY As Single
    Public SpacingHorizontal As Single
    Public SpacingVertical As Single
    Public BleedTopOffset As Single
    Public BleedBottomOffset As Single
    Public BleedLeftOffset As Single
    Public BleedRightOffset As Single
    Public PlateCropOffset As Single
    Public FrontPageContents As ImportedPageContents
    Public BackPageContents As ImportedPageContents
    Public FrontPageOverlay As ImportedPageContents
    Public BackPageOverlay As ImportedPageContents
    Public IsWatermarkEnabled As Boolean = False
    Public WatermarkText As String
    Public WatermarkFontName As String
    Public WatermarkImagePath As String
    Public WatermarkColorName As String
    Public TargetPage As ceTe.DynamicPDF.Page
    Public SourcePage As ceTe.DynamicPDF.Page
    Public ScaleFactorX As Single
    Public ScaleFactorY As Single
    Public SheetMarginTop As Single
    Public SheetMarginBottom As Single
    Public SheetMarginLeft As Single
    Public SheetMarginRight As Single
    Public PageGapLeftMm As Single
    Public PageGapRightMm As Single
    Public PageGapBottomMm As Single
    Public PageGapTopMm As Single
    Public PageGapLeft As Single
    Public PageGapRight As Single
    Public PageGapBottom As Single
    Public PageGapTop As Single
    Public TrimWidthMm As Single
    Public TrimHeightMm As Single
    Public SourcePageCountText As String
    Public DocumentWidthPt As Single
    Public DocumentHeightPt As Single
    Public PdfPageWidthPt As Single
    Public PdfPageHeightPt As Single
    Public PlatePageCount As Integer
    Public PlateRowsCount As Integer
    Public PlateColumnsCount As Integer
    Public PlateRowCount As Integer
    Public PlateSequenceNumber As Integer
    Public StackCount As Integer
    Public StackIndex As Integer
    ''' <summary>
    ''' This field and the next two all start from the same string-table entry; ResetGridDefaults
    ''' later reassigns DefaultCellText from it again.
    ''' </summary>
    Public EmptyCellText As String = StringTable.LookupString(6392)

    Public DefaultCellText As String = StringTable.LookupString(6392)

    Public BlankCellText As String = StringTable.LookupString(6392)

    Public LayoutLabel As String
    ''' <summary>
    ''' Bound 16 gives seventeen slots, indexed 0 to 16.
    ''' </summary>
    Public GroupPageNumbers(16) As Integer
    Public ColorBarPatchIndices(12) As Integer
    ''' <summary>
    ''' Replaced by ResetGridDefaults with bounds taken from the column and row counters, which
    ''' discards any colours stored before.
    ''' </summary>
    Public ColorGrid(1, 1, 1) As System.Drawing.Color
    Public ScaleGrid(1, 1) As Single
    Public OffsetGrid(1, 1) As Single

    Public CellVisibleGrid(1, 1) As Boolean
    Public CellLockedGrid(1, 1) As Boolean
    Public CellWidthGrid(1, 1) As Single
    Public CellHeightGrid(1, 1) As Single
    Public CellLabelGrid(1, 1, 0) As String
    Public ColorBarZoneCount As Integer

    Public StripOffsets(4) As Single
    Public NineCellOffsetsA(8) As Single
    Public NineCellOffsetsB(8) As Single
    Public NineCellOffsetsC(8) As Single
    Public FiveCellSpacing(4) As Single
    Public NineCellSpacingA(8) As Single
    Public NineCellSpacingB(8) As Single
    Public NineCellSpacingC(8) As Single
    Public FiveCellWidths(4) As Single
    Public NineCellWidthsA(8) As Single
    Public NineCellWidthsB(8) As Single
    Public NineCellWidthsC(8) As Single

    Public NineGridWidths(8, 8) As Single
    Public NineGridHeights(8, 8) As Single
    Public NineGridOffsetX(8, 8) As Single
    Public NineGridOffsetY(8, 8) As Single
    Public StripWidth As Single
    Public StripHeight As Single
    Public CutCountHorizontal As Integer
    Public CutCountVertical As Integer
    Public FoldCountHorizontal As Integer
    Public FoldCountVertical As Integer
    Public SideStripWidth As Single
    Public SideStripHeight As Single
    Public IsDoubleSidedOutput As Boolean = False
    Public IsBookletMode As Boolean = False
    Public IsGangMode As Boolean = False
    Public GuideOffsetA As Single
    Public GuideOffsetB As Single
    Public GuideOffsetC As Single
    Public GuideOffsetD As Single
    Public GuideOffsetE As Single
    Public GuideOffsetF As Single
    Public GuideOffsetG As Single
    Public GuideOffsetH As Single
    Public SourceDirectory As String = ""
    Public SourceFileName As String = ""
    Public SourceFileBaseName As String = ""
    Public PagesPerSheet As Integer
    Public SourcePageCount As Integer
    Public OutputPageCount As Integer
    Public ImposedPageCount As Integer
    Public DuplicatePageCount As Integer
    Public PaletteColors(25) As System.Drawing.Color
    Public LastErrorCode As String
    Public RemainingPageCount As Integer
    Public ProcessedPageCount As Integer
    ''' <summary>
    ''' ComputeCutOffset reads this as [column, row, sheet, 0] and compares the value with 0, 180,
    ''' 90 and 270; any other value leaves the cut offset unchanged. The first two bounds are 1, so
    ''' the array must be grown before the column or row count passes 1.
    ''' </summary>
    Public CutMarkFlagGrid(1, 1, 15, 1) As Integer
    Public FoldMarkFlagGrid(1, 1, 15, 1) As Integer
    Public MarkLabelGrid(1, 1, 15, 1) As String

    Public ColorSelectionGrid(1, 1, 15, 1) As Integer
    Public SecondaryColorGrid(1, 1, 15, 1) As Integer
    Public SideLabelGrid(1, 1, 1, 1) As String
    Public SideFlagGrid(1, 1, 1, 1) As Integer
    Public SideOrderGrid(1, 1, 1, 1) As Integer
    Public SideIndexGrid(1, 1, 1, 1) As Integer
    Public SpreadIndex As Integer = 0
    Public PositionXMm As Single
    Public PositionYMm As Single
    Public ColorBarZoneWidthMm As Single
    Public ColorBarLengthMm As Single
    Public SafeAreaMargin As Single
    Public LastMessageText As String
    Public CropOffsetLeft As Single
    ''' <summary>
    ''' Base amount that ComputeCutOffset adds to MaxCutOffset to form ComputedMarginOffset.
    ''' </summary>
    Public ComputedBaseOffset As Single
    Public ExtraOffsetTop As Single
    ''' <summary>
    ''' Subtracted from the paper or plate width before halving when centring margins and offsets.
    ''' </summary>
    Public PaperWidthAdjust As Single
    ''' <summary>
    ''' Subtracted from the paper height in top-margin formulas and in the vertical offsets of the
    ''' digital branch.
    ''' </summary>
    Public PaperHeightAdjust As Single
    Public ExtraOffsetBottom As Single
    Public ExtraOffsetLeft As Single
    Public ExtraOffsetRight As Single
    Public GripperClearance As Single
    Public MinimumMarginX As Single
    Public PrintAreaWidth As Single
    Public PrintAreaHeight As Single
    Public SpacingBottom As Single
    Public SpacingLeft As Single
    Public SpacingRight As Single
    Public RegistrationOffsetA As Single
    Public RegistrationOffsetB As Single
    Public RegistrationOffsetC As Single
    Public RegistrationOffsetD As Single
    Public RegistrationOffsetE As Single
    Public RegistrationOffsetF As Single
    Public RegistrationOffsetG As Single
    Public RegistrationOffsetH As Single
    Public RegistrationOffsetI As Single
    Public RegistrationOffsetJ As Single
    Public RegistrationOffsetK As Single
    Public RegistrationOffsetL As Single
    Public RegistrationOffsetM As Single
    Public RegistrationOffsetN As Single
    Public RegistrationOffsetO As Single
    Public RegistrationOffsetP As Single
    Public RegistrationOffsetQ As Single
    Public RegistrationOffsetR As Single
    Public RegistrationOffsetS As Single
    Public RegistrationOffsetT As Single
    Public RegistrationOffsetU As Single
    Public RegistrationOffsetV As Single
    Public RegistrationOffsetW As Single
    Public RegistrationOffsetX As Single
    Public RegistrationOffsetY As Single
    Public RegistrationOffsetZ As Single
    Public RegistrationOffsetAA As Single
    Public RegistrationOffsetAB As Single
    Public RegistrationOffsetAC As Single
    Public RegistrationOffsetAD As Single
    Public RegistrationOffsetAE As Single
    Public PlateIndexA As Integer = 0
    Public PlateIndexB As Integer = 0
    Public PlateIndexC As Integer = 0

    Public ColumnIndexA As Integer = 0
    Public RowIndexA As Integer = 0
    Public SheetIndexA As Integer = 0
    ''' <summary>
    ''' Whole-unit shifts added to the vertical (Y) and horizontal (X) last-cut positions in the
    ''' digital branch of ApplyPaperMargins.
    ''' </summary>
    Public SheetOffsetY As Integer
    Public SheetOffsetX As Integer
    Public ScaleX As Single
    Public ScaleY As Single = 0
    Public ItemsAcross As Integer
    Public ItemsDown As Integer
    Public GapWidth As Integer
    Public CyanPercent As Integer
    Public BlackPercent As Integer
    Public MagentaPercent As Integer
    Public YellowPercent As Integer
    Public IsSpotColor As Boolean
    Public SpotColorName As String
    Public ExportFlags As Byte
    Public ExportFormat As String
    Public ExportPath As String
    Public MarginCheckCode As Integer
    Public MarginRowIndex As Integer
    Public MarginColumnIndex As Integer
    Public DefaultScale As Single = 2

    ''' <summary>
    ''' Sets both counters on the main form to 1 before the ReDim below, which reads them; reversing
    ''' that order would size ColorGrid from the old counts. It also mirrors the counts in
    ''' PlateColumnsCount and PlateRowCount, refreshes the summary and selects the first cell of the
    ''' sheet grid.
    ''' </summary>
    Public Sub ResetGridDefaults()
        ' czyszczenie danych - nowy arkusz -----------------------------------------------------------------
        Form_Glowna.NUD_UzytkiWiersze.Value = 1
        Form_Glowna.NUD_UzytkiKolumny.Value = 1

        PlateColumnsCount = 1
        PlateRowCount = 1

        DefaultCellText = StringTable.LookupString(6392)

        ' ReDim without Preserve clears the array. With both counters at 1, the bounds become 1,
        ' 1, 1, giving indices 0 and 1 on each axis.
        ReDim ColorGrid(CInt(Form_Glowna.NUD_UzytkiKolumny.Value), CInt(Form_Glowna.NUD_UzytkiWiersze.Value), 1)


        Form_Glowna.Podsumuj_skladke_I_KreatorFalse()
        ' The DataGridView indexer throws if the sheet grid has no row or column at (0, 0), so the
        ' grid must already hold at least one cell.
        Form_Glowna.DGW_Arkusze(0, 0).Selected = True

    End Sub


    ''' <summary>
    ''' Returns True only when path d is absent from column 6 of both file grids and either no file
    ''' exists there or deleting it succeeds. On a grid match it shows a message and returns False
    ''' with IsOutputFileLocked True. A failed delete leads to a dialog whose answer decides
    ''' IsOutputFileLocked.
    ''' </summary>
    Public Function TryPrepareOutputFile(ByVal d As String) As Boolean
        Dim e As Boolean = True
        Dim i As System.IO.FileInfo
        IsOutputFileLocked = False

        ' Stops at the first row in the first file grid whose column 6 holds the same path.
        For DGW_ListaPlikowM As Integer = 0 To Form_Glowna.DGW_ListaPlikowI.Rows.Count - 1
            If Form_Glowna.DGW_ListaPlikowI(6, DGW_ListaPlikowM).Value = d Then


                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtProgram_probuje_utworzyc_plik & StringTable.LookupString(146586) & d & StringTable.LookupString(44406) & My.Resources.ResourceStrings.txtProgram_probuje_utworzyc_plik_2 & StringTable.LookupString(46014) & My.Resources.ResourceStrings.txtZmien_rdzen, My.Resources.ResourceStrings.txtKomunikat, StringTable.LookupString(40466), "", "", "?"c, False)

                e = False
                IsOutputFileLocked = True
                ' Jumps past the second grid and the delete attempt straight to the common return.
                GoTo l2
            End If
        Next

        ' The loop counter has the same name as the second grid, but the grid is always reached
        ' through Form_Glowna, so the two do not clash.
        For DGW_ListaPlikowM As Integer = 0 To Form_Glowna.DGW_ListaPlikowM.Rows.Count - 1

            If Form_Glowna.DGW_ListaPlikowM(6, DGW_ListaPlikowM).Value = d Then


                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtProgram_probuje_utworzyc_plik & StringTable.LookupString(146586) & d & StringTable.LookupString(44406) & My.Resources.ResourceStrings.txtProgram_probuje_utworzyc_plik_2 & StringTable.LookupString(46014) & My.Resources.ResourceStrings.txtZmien_rdzen, My.Resources.ResourceStrings.txtKomunikat, StringTable.LookupString(40466), "", "", "?"c, False)

                e = False
                IsOutputFileLocked = True
                GoTo l2
            End If
        Next

        ' The FileInfo is built outside the Try, so only the existence check and the delete are
        ' covered by the handler below.
        i = New System.IO.FileInfo(d)

        Try
            ' Delete is only attempted on an existing file; when no file exists, the method
            ' succeeds without touching the disk.
            If System.IO.File.Exists(d) Then
                i.Delete()
            End If
            IsOutputFileLocked = False
            Return True
        Catch ex As Exception
            e = False
            IsOutputFileLocked = True
            ' Chooses the branch by comparing the exception type's simple name with a string-table
            ' entry, not by type test. A derived exception with another name therefore falls to
            ' the default outcome of False with the lock set.
            If ex.GetType().Name = StringTable.LookupString(83974) Then
                ' OK here means retry. The method returns False but clears IsOutputFileLocked,
                ' which makes the save loop in ConvertSourceToPdf call again.
                If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_utworzyc_pliku & StringTable.LookupString(84000) & d & StringTable.LookupString(46014) & My.Resources.ResourceStrings.txtPlik_zajety_inna_aplikacja & StringTable.LookupString(46014) & My.Resources.ResourceStrings.txtZwolnij_plik_iponow, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtPonow, My.Resources.ResourceStrings.txtAnuluj, "", "!"c, False) = DialogResult.OK Then
                    e = False
                    IsOutputFileLocked = False
                    GoTo l2
                Else
                    e = False
                    IsOutputFileLocked = True
                    GoTo l2
                End If
            ElseIf ex.GetType().Name = StringTable.LookupString(146596) Then
                ' In this branch both answers leave IsOutputFileLocked True, so the caller gives
                ' up either way; only the dialog text differs.
                If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_uzyskac_dostepu & StringTable.LookupString(84000) & d & StringTable.LookupString(46014) & My.Resources.ResourceStrings.txtPrawdopodobnie_only_read, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtPonow, My.Resources.ResourceStrings.txtAnuluj, "", "!"c, False) = DialogResult.OK Then
                    e = False
                    IsOutputFileLocked = True
                    GoTo l2
                End If
            End If

        End Try
' Common exit for every failure path. It returns e, which is False whenever control arrives here.
l2:
        Return e
    End Function


    ''' <summary>
    ''' Returns a PDF path to use, or an empty string when the user cancels or an error is shown. A
    ''' file whose lowercased extension differs from the string-table entry is treated as an image
    ''' and converted first. The resulting PDF is then opened to fill the source fields and
    ''' IsPdfXCompliant. When e is positive, SettingsExporter.TryMeasureFilePage has the final say
    ''' on the result.
    ''' </summary>
    Public Function ConvertSourceToPdf(ByVal d As String, ByVal e As Integer) As String

        Cursor.Current = Cursors.WaitCursor
        ' The return value starts as the path as passed in; later assignments to d do not change
        ' it unless the return is set again.
        ConvertSourceToPdf = d

        ' The same string-table entry is later appended to the generated file name, so a converted
        ' file passes this test on the second half of the method.
        If System.IO.Path.GetExtension(d).ToLower <> StringTable.LookupString(43468) Then

            Try
                Cursor.Current = Cursors.WaitCursor

                Dim m As New Document
                Dim g As New Page
                ' The image is placed at its own size with both scales at 1, so the measurements
                ' read from mp below come straight from the image.
                Dim mp As New ceTe.DynamicPDF.PageElements.Image(ImageData.GetImage(d), 0, 0)
                mp.ScaleX = 1 ' skala x 
                mp.ScaleY = 1 ' skala y 

                ' With the apply-to-all switch off, the dialog is prepared and shown for this
                ' file. With it on, the dialog's previous settings are reused without showing it.
                If Form_KonwersjaBitmap.SB_ZastosujDlaWszystkich.Value = False Then
                    'pytajka primo

                    Form_KonwersjaBitmap.imgWidth = mp.Width
                    Form_KonwersjaBitmap.imgHeight = mp.Height

                    ' Divides by 300 and multiplies by 25.4 to give millimetres at 300 per inch,
                    ' rounded to 0.1. For example, a width of 3508 gives 3508 / 300 × 25.4 =
                    ' 297.0.
                    Form_KonwersjaBitmap.nud_NewPageWidth.Value = Math.Round(mp.Width / 300 * 25.4, 1)
                    Form_KonwersjaBitmap.nud_NewPageHeight.Value = Math.Round(mp.Height / 300 * 25.4, 1)

                    Form_KonwersjaBitmap.cb300.Checked = True
                    Form_KonwersjaBitmap.ppiH.Value = 300D
                    Form_KonwersjaBitmap.ppiW.Text = 300

                    Form_KonwersjaBitmap.LabelX_Nazwa.Text = SettingsExporter.Abbreviate(d, 45)
                    Form_KonwersjaBitmap.nud_Spad.Value = 3
                    ' Centres the dialog over the main form. The X position is the main form's X
                    ' plus half the difference in widths, and Y is found the same way from the
                    ' heights.
                    Form_KonwersjaBitmap.Location = New Point(Form_Glowna.Location.X + ((Form_Glowna.Width - Form_KonwersjaBitmap.Width) / 2), Form_Glowna.Location.Y + ((Form_Glowna.Height - Form_KonwersjaBitmap.Height) / 2))
                    If Form_KonwersjaBitmap.ShowDialog = DialogResult.OK Then
                        Cursor.Current = Cursors.WaitCursor
                        ' Rotations 0 and 180 keep width by height, while 90 and 270 swap them.
                        ' Any other ObrotBmp value leaves g as the default page created above.
                        If Form_KonwersjaBitmap.ObrotBmp = 0 Or Form_KonwersjaBitmap.ObrotBmp = 180 Then
                            g = New Page(CSng(Form_KonwersjaBitmap.NewPDFPageWidth * SettingsExporter.UnitScale), CSng(Form_KonwersjaBitmap.NewPDFPageHeight * SettingsExporter.UnitScale), 0)
                        End If

                        If Form_KonwersjaBitmap.ObrotBmp = 90 Or Form_KonwersjaBitmap.ObrotBmp = 270 Then
                            g = New Page(CSng(Form_KonwersjaBitmap.NewPDFPageHeight * SettingsExporter.UnitScale), CSng(Form_KonwersjaBitmap.NewPDFPageWidth * SettingsExporter.UnitScale), 0)
                        End If


                    Else
                        ' Cancelling the dialog aborts with an empty result, before any file is
                        ' written.
                        ConvertSourceToPdf = ""
                        Exit Function
                    End If

                Else

                    ' In the custom-size case a proportional switch derives one side from the
                    ' other typed side through the image's aspect ratio. For a 3000 × 2000 image
                    ' with height 200 and the horizontal switch on, the width becomes 200 × 1.5 =
                    ' 300.
                    If Form_KonwersjaBitmap.SB_RozmiarWlasny.Value Then 'rozmiar określony przez użytkownia
                        Cursor.Current = Cursors.WaitCursor

                        Dim wt, ht As Single
                        wt = 0
                        If Form_KonwersjaBitmap.sb_H_prop.Value Then
                            wt = Form_KonwersjaBitmap.NewPDFPageHeight * (mp.Width / mp.Height)
                        Else
                            wt = Form_KonwersjaBitmap.NewPDFPageWidth
                        End If
                        ht = 0
                        If Form_KonwersjaBitmap.sb_V_prop.Value Then
                            ht = Form_KonwersjaBitmap.NewPDFPageWidth * (mp.Height / mp.Width)
                        Else
                            ht = Form_KonwersjaBitmap.NewPDFPageHeight
                        End If

                        If Form_KonwersjaBitmap.ObrotBmp = 0 Or Form_KonwersjaBitmap.ObrotBmp = 180 Then
                            g = New Page(CSng(wt * SettingsExporter.UnitScale), CSng(ht * SettingsExporter.UnitScale), 0)
                        End If
                        If Form_KonwersjaBitmap.ObrotBmp = 90 Or Form_KonwersjaBitmap.ObrotBmp = 270 Then
                            g = New Page(CSng(ht * SettingsExporter.UnitScale), CSng(wt * SettingsExporter.UnitScale), 0)
                        End If

                    End If
                    ' Without a custom size, the page comes from the image measurements over the
                    ' chosen PPI. For example, 2400 at 200 PPI gives 2400 / 200 × 25.4 = 304.8,
                    ' which is then scaled by UnitScale.
                    If Form_KonwersjaBitmap.SB_RozmiarWlasny.Value = False Then
                        Cursor.Current = Cursors.WaitCursor

                        If Form_KonwersjaBitmap.ObrotBmp = 0 Or Form_KonwersjaBitmap.ObrotBmp = 180 Then
                            g = New Page(CSng(Math.Round((mp.Width / CSng(Form_KonwersjaBitmap.NUD_PPI.Value) * 25.4), 1) * SettingsExporter.UnitScale), CSng(Math.Round((mp.Height / CSng(Form_KonwersjaBitmap.NUD_PPI.Value) * 25.4), 1) * SettingsExporter.UnitScale), 0.0!)
                        End If
                        If Form_KonwersjaBitmap.ObrotBmp = 90 Or Form_KonwersjaBitmap.ObrotBmp = 270 Then
                            g = New Page(CSng(Math.Round((mp.Height / CSng(Form_KonwersjaBitmap.NUD_PPI.Value) * 25.4), 1) * SettingsExporter.UnitScale), CSng(Math.Round((mp.Width / CSng(Form_KonwersjaBitmap.NUD_PPI.Value) * 25.4), 1) * SettingsExporter.UnitScale), 0.0!)

                        End If
                    End If

                End If

                ' The four blocks fit the image element to the page for each rotation. At 0 it
                ' simply fills the page from the origin.
                If Form_KonwersjaBitmap.ObrotBmp = 0 Then
                    mp.Width = g.Dimensions.Width
                    mp.Height = g.Dimensions.Height
                    mp.X = 0
                    mp.Y = 0
                    mp.Angle = 0
                End If
                If Form_KonwersjaBitmap.ObrotBmp = 90 Then
                    ' The element's box takes the page's swapped size, and its anchor moves to the
                    ' page width so the turned image lands on the page. On a 100 × 200 page this
                    ' gives Width 200, Height 100 and X 100.
                    mp.Width = g.Dimensions.Height
                    mp.Height = g.Dimensions.Width
                    mp.X = mp.Height
                    mp.Y = 0
                    mp.Angle = 90
                End If
                If Form_KonwersjaBitmap.ObrotBmp = 180 Then ' x =width y=height angle =180
                    ' The element keeps the page's own width and height, since a half turn does
                    ' not swap the axes.
                    mp.Width = g.Dimensions.Width
                    mp.Height = g.Dimensions.Height

                    mp.X = mp.Width
                    mp.Y = mp.Height
                    mp.Angle = 180
                End If
                If Form_KonwersjaBitmap.ObrotBmp = 270 Then
                    ' As with 90, the sizes swap, but this time the anchor moves down by the
                    ' element width and X stays at 0.
                    mp.Width = g.Dimensions.Height
                    mp.Height = g.Dimensions.Width

                    mp.X = 0
                    mp.Y = mp.Width
                    mp.Angle = 270
                End If

                Cursor.Current = Cursors.WaitCursor
                g.Elements.Add(mp)

                ' Builds a trim box inset on every side by the bleed value times UnitScale, with
                ' all page margins at zero. For a page of width W, Left is bleed × UnitScale and
                ' Right is W minus that same amount.
                If Form_KonwersjaBitmap.sb_Trim.Value Then

                    Dim pagedimm As New ExtendedPageDimensions(g.Dimensions.Edge, g.Dimensions.Body) With {.TopMargin = 0, .BottomMargin = 0, .LeftMargin = 0, .RightMargin = 0}
                    pagedimm.TrimBox.Width = g.Dimensions.Width
                    pagedimm.TrimBox.Height = g.Dimensions.Height

                    pagedimm.TrimBox.Top = Convert.ToSingle(Form_KonwersjaBitmap.nud_Spad.Value) * SettingsExporter.UnitScale
                    pagedimm.TrimBox.Bottom = g.Dimensions.Height - Convert.ToSingle(Form_KonwersjaBitmap.nud_Spad.Value) * SettingsExporter.UnitScale

                    pagedimm.TrimBox.Left = Convert.ToSingle(Form_KonwersjaBitmap.nud_Spad.Value) * SettingsExporter.UnitScale
                    pagedimm.TrimBox.Right = g.Dimensions.Width - Convert.ToSingle(Form_KonwersjaBitmap.nud_Spad.Value) * SettingsExporter.UnitScale

                    g.Dimensions = pagedimm
                End If

                Cursor.Current = Cursors.WaitCursor
                m.Pages.Add(g)

                Dim f As String = ""
                ' The output goes next to the source, or into a folder named by appending a
                ' string-table entry to the source folder, which is created when missing. In the
                ' file name, one string-table fragment is replaced by another and the PDF
                ' extension entry is appended.
                If Form_KonwersjaBitmap.SB_ZapiszWPodfolderze.Value = False Then
                    f = Path.Combine(Path.GetDirectoryName(d), Replace(Path.GetFileName(d), StringTable.LookupString(40496), StringTable.LookupString(44418)) & StringTable.LookupString(43468))
                Else
                    f = Path.Combine(Path.GetDirectoryName(d) & StringTable.LookupString(71042), Replace(Path.GetFileName(d), StringTable.LookupString(40496), StringTable.LookupString(44418)) & StringTable.LookupString(43468))
                    If System.IO.Directory.Exists(Path.GetDirectoryName(f)) = False Then
                        System.IO.Directory.CreateDirectory(Path.GetDirectoryName(f))
                    End If
                End If
' Retry loop. A False result with the lock cleared means the user asked to retry and control
' returns here; a set lock abandons the conversion with an empty result.
Pon:
                If TryPrepareOutputFile(f) = False Then
                    If IsOutputFileLocked = True Then
                        ConvertSourceToPdf = ""
                        Exit Function
                    End If
                    GoTo Pon
                End If
                SettingsExporter.SaveDocument(m, f, False)

                ' From here on d names the generated PDF, so the inspection below opens the new
                ' file rather than the image.
                d = f
                LastOpenedFile = d
            Catch ex As Exception
                ' Two specific error descriptions get their own explanatory dialogs and skip the
                ' generic one through the GoTo on the same line. Any other error shows the generic
                ' message, and all three paths return an empty string.
                Dim o As String = Err.Description
                If o = StringTable.LookupString(146654) Then SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & StringTable.LookupString(41552) & Path.GetFileName(d) & StringTable.LookupString(44406) & My.Resources.ResourceStrings.txtPNG_przeplot1, My.Resources.ResourceStrings.txtKomunikat, StringTable.LookupString(40466), "", "", "i"c, False) : GoTo Koniec
                If o = StringTable.LookupString(146774) Then SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & StringTable.LookupString(41552) & Path.GetFileName(d) & StringTable.LookupString(44406) & My.Resources.ResourceStrings.txtTIF_kompresja, My.Resources.ResourceStrings.txtKomunikat, StringTable.LookupString(40466), "", "", "i"c, False) : GoTo Koniec
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & StringTable.LookupString(41552) & Path.GetFileName(d) & StringTable.LookupString(44406) & My.Resources.ResourceStrings.txtWystapil_blad1, My.Resources.ResourceStrings.txtKomunikat, StringTable.LookupString(40466), "", "", "?"c, False)
Koniec:
                ConvertSourceToPdf = ""
                Exit Function
            End Try

        End If
        LastOpenedFile = d

        Try
            ' The merge document is opened only to count pages. The count is stored as text and
            ' then converted implicitly into SourcePageCount.
            Dim PDFtargetVeryfy As Document = New MergeDocument(d)
            SourcePageCountText = PDFtargetVeryfy.Pages.Count
            SourceFileName = Path.GetFileName(d)
            SourceDirectory = Path.GetDirectoryName(d)
            SourceFileBaseName = Path.GetFileNameWithoutExtension(d)

            SourcePageCount = SourcePageCountText

            ' Opened separately to read the Producer. When it equals the string-table entry, the
            ' PDF/X check is skipped and IsPdfXCompliant stays False.
            Dim PDFtargetVeryfy_pdf As New ceTe.DynamicPDF.Merger.PdfDocument(d)

            IsPdfXCompliant = False

            If PDFtargetVeryfy_pdf.Producer = StringTable.LookupString(146894) Then 'inny sposób ale jest pdfx i ma zastąpic  to 
            Else
                ' PDF/X values 3, 4, 6 and 7 count as compliant only when PdfVersion is between 13
                ' and 14 inclusive. Values 0, 1, 2 and 5, and any value not listed, leave the flag
                ' False.
                Select Case CInt(PDFtargetVeryfy.PdfXVersion)
                    Case 0

                        IsPdfXCompliant = False
                    Case 1

                        IsPdfXCompliant = False
                    Case 2
                        IsPdfXCompliant = False


                    Case 3

                        IsPdfXCompliant = True

                        If PDFtargetVeryfy.PdfVersion >= 13 And PDFtargetVeryfy.PdfVersion <= 14 Then
                        Else
                            IsPdfXCompliant = False
                        End If

                    Case 4

                        IsPdfXCompliant = True

                        If PDFtargetVeryfy.PdfVersion >= 13 And PDFtargetVeryfy.PdfVersion <= 14 Then
                        Else
                            IsPdfXCompliant = False
                        End If

                    Case 5

                        IsPdfXCompliant = False


                    Case 6
                        IsPdfXCompliant = True

                        If PDFtargetVeryfy.PdfVersion >= 13 And PDFtargetVeryfy.PdfVersion <= 14 Then
                        Else
                            IsPdfXCompliant = False
                        End If


                    Case 7
                        IsPdfXCompliant = True

                        If PDFtargetVeryfy.PdfVersion >= 13 And PDFtargetVeryfy.PdfVersion <= 14 Then
                        Else
                            IsPdfXCompliant = False
                        End If

                End Select
                PDFtargetVeryfy = Nothing

            End If
            ' Only when e is positive is the return replaced with d, which may now be the
            ' converted file's path. With e at zero or below, the value set at the start stays.
            If e > 0 Then
                If SettingsExporter.TryMeasureFilePage(d, e, True) = True Then
                    ConvertSourceToPdf = d
                Else
                    ConvertSourceToPdf = ""
                End If
            End If
            PDFtargetVeryfy = Nothing

            LastOpenedFile = d
        Catch exp As Exception
            ' The exception message is compared with one string-table text to pick between two
            ' dialogs. Both paths end with an empty result.
            If exp.Message = StringTable.LookupString(146930) Then
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & StringTable.LookupString(41552) & d & StringTable.LookupString(44406) & My.Resources.ResourceStrings.txtJest_zabezpieczony_haslem & StringTable.LookupString(46014), My.Resources.ResourceStrings.txtKomunikat, StringTable.LookupString(40466), "", "", "!"c, False)

            Else
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & StringTable.LookupString(41552) & d & StringTable.LookupString(44406) & My.Resources.ResourceStrings.txtJest_uszkodzony1, My.Resources.ResourceStrings.txtKomunikat, StringTable.LookupString(40466), "", "", "!"c, False)

            End If
            ConvertSourceToPdf = ""
            Exit Function
        End Try
        ' Restores the normal cursor on the path that reaches the end of the method.
        Cursor.Current = Cursors.Default
    End Function

    ''' <summary>
    ''' Sets MaxCutOffset to the largest of the four cut values on the active tab, or 0 when neither
    ''' tab entry matches. With the gripper option on, it then lowers that value to the smallest cut
    ''' of any edge that the layout's orientations point to. For example, with cuts of 3, 5, 2 and 4
    ''' (Sd, Sg, Sl, Sp) and bottom-row angles 0 and 90 it becomes min(5, 3, 4) = 3.
    ''' </summary>
    Public Sub ComputeCutOffset()

        MaxCutOffset = 0

        If SettingsExporter.ActiveSourceTab = StringTable.LookupString(71346) Then
            MaxCutOffset = CSng(Form_Glowna.NUD_Sd_i.Value)
            If CSng(Form_Glowna.NUD_Sg_i.Value) > MaxCutOffset Then MaxCutOffset = CSng(Form_Glowna.NUD_Sg_i.Value)
            If CSng(Form_Glowna.NUD_Sl_i.Value) > MaxCutOffset Then MaxCutOffset = CSng(Form_Glowna.NUD_Sl_i.Value)
            If CSng(Form_Glowna.NUD_Sp_i.Value) > MaxCutOffset Then MaxCutOffset = CSng(Form_Glowna.NUD_Sp_i.Value)
        End If
        If SettingsExporter.ActiveSourceTab = StringTable.LookupString(71436) Then
            MaxCutOffset = CSng(Form_Glowna.NUD_Sd_m.Value)

            If CSng(Form_Glowna.NUD_Sg_m.Value) > MaxCutOffset Then MaxCutOffset = CSng(Form_Glowna.NUD_Sg_m.Value)
            If CSng(Form_Glowna.NUD_Sw_m.Value) > MaxCutOffset Then MaxCutOffset = CSng(Form_Glowna.NUD_Sw_m.Value)
            If CSng(Form_Glowna.NUD_Sz_m.Value) > MaxCutOffset Then MaxCutOffset = CSng(Form_Glowna.NUD_Sz_m.Value)

        End If
        If Form_Opcje.SB_ChwytNew.Value = True Then

            If SettingsExporter.ActiveSourceTab = StringTable.LookupString(71346) Then

                If IsGripperSingleMode = False Then
                    For i As Integer = 1 To CInt(Form_Glowna.NUD_UzytkiKolumny.Value)
                        ' Only the row given by the row counter is inspected, once for each
                        ' column, on the active sheet. Angle 0 picks Sd, 180 picks Sg, 90 picks Sp
                        ' and 270 picks Sl.
                        If CutMarkFlagGrid(i, CInt(Form_Glowna.NUD_UzytkiWiersze.Value), ActiveSheetIndex, 0) = 0 Then 'sd
                            If CSng(Form_Glowna.NUD_Sd_i.Value) < MaxCutOffset Then MaxCutOffset = CSng(Form_Glowna.NUD_Sd_i.Value)
                        End If
                        If CutMarkFlagGrid(i, CInt(Form_Glowna.NUD_UzytkiWiersze.Value), ActiveSheetIndex, 0) = 180 Then
                            If CSng(Form_Glowna.NUD_Sg_i.Value) < MaxCutOffset Then MaxCutOffset = CSng(Form_Glowna.NUD_Sg_i.Value)
                        End If
                        If CutMarkFlagGrid(i, CInt(Form_Glowna.NUD_UzytkiWiersze.Value), ActiveSheetIndex, 0) = 90 Then
                            If CSng(Form_Glowna.NUD_Sp_i.Value) < MaxCutOffset Then MaxCutOffset = CSng(Form_Glowna.NUD_Sp_i.Value)
                        End If
                        If CutMarkFlagGrid(i, CInt(Form_Glowna.NUD_UzytkiWiersze.Value), ActiveSheetIndex, 0) = 270 Then
                            If CSng(Form_Glowna.NUD_Sl_i.Value) < MaxCutOffset Then MaxCutOffset = CSng(Form_Glowna.NUD_Sl_i.Value)
                        End If

                    Next
                End If
                ' In single mode the Sl value replaces whatever the maximum was, even if it is
                ' larger.
                If IsGripperSingleMode = True Then
                    MaxCutOffset = CSng(Form_Glowna.NUD_Sl_i.Value)
                End If

            End If


            If SettingsExporter.ActiveSourceTab = StringTable.LookupString(71436) Then
                ' Walks the second quarter of the group. A GroupSize of 16 gives i from 5 to 8;
                ' the bounds are computed as Double and rounded when converted to the Integer
                ' counter.
                For i As Integer = (LayoutCalculator.GroupSize / 4) + 1 To LayoutCalculator.GroupSize / 2
                    ' Turnover code 0 lowers toward Sd_m and code 18 toward Sg_m. Codes 91 and 27
                    ' choose between Sw_m and Sz_m by the parity of the group index, with the
                    ' choice reversed between the two codes.
                    If LayoutCalculator.TurnoverValues(i) = 0 Then
                        If CSng(Form_Glowna.NUD_Sd_m.Value) < MaxCutOffset Then MaxCutOffset = CSng(Form_Glowna.NUD_Sd_m.Value)
                    End If
                    If LayoutCalculator.TurnoverValues(i) = 18 Then
                        If CSng(Form_Glowna.NUD_Sg_m.Value) < MaxCutOffset Then MaxCutOffset = CSng(Form_Glowna.NUD_Sg_m.Value)
                    End If

                    If LayoutCalculator.TurnoverValues(i) = 91 Then 'sd pytanie jaki paski są pionowe?

                        '23.05.2008 -robimy dla poszczególnych pasków
                        If LayoutCalculator.GroupIndexes(i) Mod 2 = 0 Then
                            If CSng(Form_Glowna.NUD_Sw_m.Value) < MaxCutOffset Then MaxCutOffset = CSng(Form_Glowna.NUD_Sw_m.Value)
                        End If
                        If LayoutCalculator.GroupIndexes(i) Mod 2 = 1 Then
                            If CSng(Form_Glowna.NUD_Sz_m.Value) < MaxCutOffset Then MaxCutOffset = CSng(Form_Glowna.NUD_Sz_m.Value)
                        End If
                    End If
                    If LayoutCalculator.TurnoverValues(i) = 27 Then 'sw paski są poziome z tego wynika
                        '23.05.2008 -jak wyżej jak paski są poziome
                        If LayoutCalculator.GroupIndexes(i) Mod 2 = 0 Then
                            If CSng(Form_Glowna.NUD_Sz_m.Value) < MaxCutOffset Then MaxCutOffset = CSng(Form_Glowna.NUD_Sz_m.Value)
                        End If
                        If LayoutCalculator.GroupIndexes(i) Mod 2 = 1 Then
                            If CSng(Form_Glowna.NUD_Sw_m.Value) < MaxCutOffset Then MaxCutOffset = CSng(Form_Glowna.NUD_Sw_m.Value)
                        End If
                    End If


                Next

            End If

            ' The sum is only stored while the gripper option is on; the next line zeroes it
            ' otherwise.
            ComputedMarginOffset = ComputedBaseOffset + MaxCutOffset
        End If
        If Form_Opcje.SB_ChwytNew.Value = False Then ComputedMarginOffset = 0
    End Sub

    ''' <summary>
    ''' Runs ComputeCutOffset first so ComputedMarginOffset is current. In offset mode, each checked
    ''' area switch writes all four My.Settings margins, and the checks run in sequence, so when
    ''' several match the last one wins. Outside offset mode, the digital branch either zeroes
    ''' everything or derives odd and even offsets from the last-cut position.
    ''' </summary>
    Public Sub ApplyPaperMargins()
        ComputeCutOffset()

        If Form_Glowna.RB_TrybOffsetowy.Value Then

            ' For the print-area mode, the bottom margin is lowered by the gripper offset only
            ' when decorations are enabled; the other three margins are zero.
            If Form_Glowna.sb_PoleZadruku.Checked = True And Form_Glowna.sb_PoleZadruku_ZMB.Value = False Then
                If SettingsExporter.DecorationsEnabled Then
                    My.Settings.MarginesDolny = -ComputedMarginOffset
                Else : My.Settings.MarginesDolny = 0
                End If
                My.Settings.MarginesGorny = 0
                My.Settings.MarginesLewy = 0
                My.Settings.MarginesPrawy = 0
            End If

            If Form_Glowna.sb_PoleZadruku.Checked = True And Form_Glowna.sb_PoleZadruku_ZMB.Value = True Then
                If SettingsExporter.DecorationsEnabled Then
                    My.Settings.MarginesDolny = -ComputedMarginOffset
                Else : My.Settings.MarginesDolny = 0
                End If
                My.Settings.MarginesGorny = 0
                ' Centres horizontally. With a paper width of 720, no delta and an adjust of 700,
                ' the left margin is (720 + 0 − 700) / 2 = 10, and the right margin copies it.
                My.Settings.MarginesLewy = (CDbl(Form_Glowna.NUD_RPapieru_Szer_I.Value) + Math.Round(CDbl(PaperWidthDelta * SettingsExporter.ScaleFactor), 5) - PaperWidthAdjust) / 2
                My.Settings.MarginesPrawy = My.Settings.MarginesLewy
            End If

            If Form_Glowna.sb_PoleZadrukuChwyt.Checked = True And Form_Glowna.sb_PoleZadrukuChwyt_ZMB.Value = False Then
                ' The gripper variant moves the bottom margin. For example, a bottom margin of 12,
                ' an offset of 5 and an extra grip of 1 give 12 − 5 + 1 = 8.
                My.Settings.MarginesDolny = Form_Glowna.NUD_MarginesDolny_I.Value - ComputedMarginOffset + ExtraGripMargin
                My.Settings.MarginesGorny = 0
                My.Settings.MarginesLewy = 0
                My.Settings.MarginesPrawy = 0
            End If

            If Form_Glowna.sb_PoleZadrukuChwyt.Checked = True And Form_Glowna.sb_PoleZadrukuChwyt_ZMB.Value = True Then
                My.Settings.MarginesDolny = Form_Glowna.NUD_MarginesDolny_I.Value + ExtraGripMargin - ComputedMarginOffset
                My.Settings.MarginesGorny = 0
                My.Settings.MarginesLewy = (CDbl(Form_Glowna.NUD_RPapieru_Szer_I.Value) + Math.Round(CDbl(PaperWidthDelta * SettingsExporter.ScaleFactor), 5) - PaperWidthAdjust) / 2
                My.Settings.MarginesPrawy = My.Settings.MarginesLewy
            End If

            If Form_Glowna.sb_RozmiarPapieru.Checked = True And Form_Glowna.sb_RozmiarPapieru_ZMB.Value = False Then
                My.Settings.MarginesDolny = Form_Glowna.NUD_MarginesDolny_I.Value - ComputedMarginOffset + ExtraGripMargin
                ' The plate and bottom-margin terms cancel, leaving paper height −
                ' PaperHeightAdjust + ComputedMarginOffset − ExtraGripMargin − tab value. With
                ' 520, 500, 5, 1 and 10 this gives 14.
                My.Settings.MarginesGorny = Form_Glowna.NUD_RPlyty_Wys_I.Value - (Form_Glowna.NUD_MarginesDolny_I.Value + PaperHeightAdjust) + ComputedMarginOffset - ExtraGripMargin - (Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value) + (Form_Glowna.NUD_MarginesDolny_I.Value - Form_Glowna.NUD_Lapki_I.Value)
                ' This variant centres on the paper width alone, without the rounded
                ' PaperWidthDelta term used by the centred variant below.
                My.Settings.MarginesLewy = (Form_Glowna.NUD_RPapieru_Szer_I.Value - PaperWidthAdjust) / 2
                My.Settings.MarginesPrawy = My.Settings.MarginesLewy
            End If

            If Form_Glowna.sb_RozmiarPapieru.Checked = True And Form_Glowna.sb_RozmiarPapieru_ZMB.Value = True Then
                My.Settings.MarginesDolny = Form_Glowna.NUD_MarginesDolny_I.Value - ComputedMarginOffset + ExtraGripMargin
                My.Settings.MarginesGorny = Form_Glowna.NUD_RPlyty_Wys_I.Value - (Form_Glowna.NUD_MarginesDolny_I.Value + PaperHeightAdjust) + ComputedMarginOffset - ExtraGripMargin - (Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value) + (Form_Glowna.NUD_MarginesDolny_I.Value - Form_Glowna.NUD_Lapki_I.Value)
                My.Settings.MarginesLewy = (CDbl(Form_Glowna.NUD_RPapieru_Szer_I.Value) + Math.Round(CDbl(PaperWidthDelta * SettingsExporter.ScaleFactor), 5) - PaperWidthAdjust) / 2
                My.Settings.MarginesPrawy = My.Settings.MarginesLewy
            End If

            If Form_Glowna.sb_RozmiarPapieruChwyt.Checked = True And Form_Glowna.sb_RozmiarPapieruChwyt_ZMB.Value = False Then
                My.Settings.MarginesDolny = Form_Glowna.NUD_MarginesDolny_I.Value - ComputedMarginOffset + ExtraGripMargin
                My.Settings.MarginesGorny = Form_Glowna.NUD_RPlyty_Wys_I.Value - (Form_Glowna.NUD_MarginesDolny_I.Value + PaperHeightAdjust) + ComputedMarginOffset - ExtraGripMargin - (Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value) + (Form_Glowna.NUD_MarginesDolny_I.Value - Form_Glowna.NUD_Lapki_I.Value)
                My.Settings.MarginesLewy = (Form_Glowna.NUD_RPapieru_Szer_I.Value - PaperWidthAdjust) / 2
                My.Settings.MarginesPrawy = My.Settings.MarginesLewy
            End If

            If Form_Glowna.sb_RozmiarPapieruChwyt.Checked = True And Form_Glowna.sb_RozmiarPapieruChwyt_ZMB.Value = True Then
                My.Settings.MarginesDolny = Form_Glowna.NUD_MarginesDolny_I.Value - ComputedMarginOffset + ExtraGripMargin
                My.Settings.MarginesGorny = Form_Glowna.NUD_RPlyty_Wys_I.Value - (Form_Glowna.NUD_MarginesDolny_I.Value + PaperHeightAdjust) + ComputedMarginOffset - ExtraGripMargin - (Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value) + (Form_Glowna.NUD_MarginesDolny_I.Value - Form_Glowna.NUD_Lapki_I.Value)
                My.Settings.MarginesLewy = (CDbl(Form_Glowna.NUD_RPapieru_Szer_I.Value) + Math.Round(CDbl(PaperWidthDelta * SettingsExporter.ScaleFactor), 5) - PaperWidthAdjust) / 2
                My.Settings.MarginesPrawy = My.Settings.MarginesLewy
            End If

            If Form_Glowna.sb_RozmiarPlyty.Checked = True Then
                My.Settings.MarginesDolny = Form_Glowna.NUD_MarginesDolny_I.Value - ComputedMarginOffset + ExtraGripMargin
                ' The correction term is the combo's selected index converted through its text, so
                ' it equals the index number. It is taken from the top margin and half of it from
                ' each side.
                My.Settings.MarginesGorny = Form_Glowna.NUD_RPlyty_Wys_I.Value - (Form_Glowna.NUD_MarginesDolny_I.Value + PaperHeightAdjust) - CType(Form_Glowna.NUD_KorektaRozmiaruPlyty.SelectedIndex.ToString, Single) + ComputedMarginOffset - ExtraGripMargin
                ' For example, a plate width of 740, an adjust of 700 and index 2 give (740 − 700)
                ' / 2 − 1 = 19.
                My.Settings.MarginesLewy = (Form_Glowna.NUD_RPlyty_Szer_I.Value - PaperWidthAdjust) / 2 - CType(Form_Glowna.NUD_KorektaRozmiaruPlyty.SelectedIndex.ToString, Single) / 2
                My.Settings.MarginesPrawy = My.Settings.MarginesLewy
            End If

            If Form_Glowna.sb_RozmiarMakiety.Checked = True Then
                My.Settings.MarginesDolny = Form_Glowna.NUD_MarginesDolny_I.Value + ExtraGripMargin - ComputedMarginOffset
                ' Template sizes are parsed from the list at the selected index plus one, scaled
                ' by ScaleFactor and rounded to 0.1. The top margin then follows the same pattern
                ' as the plate case, without the correction term.
                My.Settings.MarginesGorny = Math.Round(CSng(CDbl(TemplateHeightList(Form_Glowna.CB_template_I.SelectedIndex + 1)) * SettingsExporter.ScaleFactor), 1) - (Form_Glowna.NUD_MarginesDolny_I.Value + PaperHeightAdjust) + ComputedMarginOffset - ExtraGripMargin
                My.Settings.MarginesLewy = (Math.Round(CSng(CDbl(TemplateWidthList(Form_Glowna.CB_template_I.SelectedIndex + 1)) * SettingsExporter.ScaleFactor), 1) - PaperWidthAdjust) / 2
                My.Settings.MarginesPrawy = My.Settings.MarginesLewy
            End If

        End If


        ' In digital mode with the paper switch off, all four margins and all eight odd and even
        ' offsets are cleared.
        If Form_Glowna.RB_TrybOffsetowy.Value = False Then
            If Form_Glowna.SB_PZ_CyfraPapier.Value = False Then
                My.Settings.MarginesDolny = 0
                My.Settings.MarginesGorny = 0
                My.Settings.MarginesPrawy = 0
                My.Settings.MarginesLewy = 0

                SettingsExporter.OddLeftOffset = 0
                SettingsExporter.OddRightOffset = 0
                SettingsExporter.OddTopOffset = 0
                SettingsExporter.OddBottomOffset = 0
                SettingsExporter.EvenLeftOffset = 0
                SettingsExporter.EvenRightOffset = 0
                SettingsExporter.EvenTopOffset = 0
                SettingsExporter.EvenBottomOffset = 0
            End If
            If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                ' With the last-cut switch on, the odd shift is computed from the paper size, the
                ' last cut and the mark offset. Its sign depends on which edge KeyPoint names.
                If Form_Glowna.sb_OstatniaScinka.Value = True Then

                    Dim offsetZnacznikow As Single = 0
                    ' With cutter marks shown, top and bottom use the Sg cut and left and right
                    ' use the Sl cut, and preview mode swaps the two.
                    If Form_Glowna.ButtonX_ZnacznikiWycinarek.Checked Then
                        If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemTop.Symbol Or Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemBottom.Symbol Then
                            If SettingsExporter.IsPreviewMode = False Then offsetZnacznikow = Form_Glowna.NUD_Sg_i.Value
                            If SettingsExporter.IsPreviewMode Then offsetZnacznikow = Form_Glowna.NUD_Sl_i.Value
                        End If
                        If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemLeft.Symbol Or Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemRight.Symbol Then
                            If SettingsExporter.IsPreviewMode = False Then offsetZnacznikow = Form_Glowna.NUD_Sl_i.Value
                            If SettingsExporter.IsPreviewMode Then offsetZnacznikow = Form_Glowna.NUD_Sg_i.Value
                        End If
                    End If

                    ' Without cutter marks, the limits are refreshed for the active tab, then the
                    ' limit on the edge opposite KeyPoint is used. Top takes MinBottomLimit and
                    ' left takes MinRightLimit.
                    If Form_Glowna.ButtonX_ZnacznikiWycinarek.Checked = False Then
                        If SettingsExporter.ActiveSourceTab = StringTable.LookupString(71346) Then
                            If IsGripperSingleMode = False Then SettingsExporter.ComputeLimitsFromSheet(0)
                            If IsGripperSingleMode = True Then
                                SettingsExporter.MinBottomLimit = CSng(Form_Glowna.NUD_Sl_i.Value)
                                SettingsExporter.MinTopLimit = CSng(Form_Glowna.NUD_Sl_i.Value)
                                SettingsExporter.MinRightLimit = CSng(Form_Glowna.NUD_Sl_i.Value)
                                SettingsExporter.MinLeftLimit = CSng(Form_Glowna.NUD_Sl_i.Value)
                            End If
                        End If
                        If SettingsExporter.ActiveSourceTab = StringTable.LookupString(71436) Then SettingsExporter.Wczytaj_Marginesy_Draw()

                        If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemTop.Symbol Then offsetZnacznikow = SettingsExporter.MinBottomLimit
                        If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemBottom.Symbol Then offsetZnacznikow = SettingsExporter.MinTopLimit
                        If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemLeft.Symbol Then offsetZnacznikow = SettingsExporter.MinRightLimit
                        If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemRight.Symbol Then offsetZnacznikow = SettingsExporter.MinLeftLimit
                    End If
                    ' The colour-bar allowance applies only on the vertical edges, and only when
                    ' bars are on and placed at the top. It is the bar height plus the bar
                    ' distance.
                    Dim pasek As Single = 0

                    Dim marginesZnaczniki As Single = 0
                    If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemTop.Symbol Then
                        If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And Znaczniki_Paski.SB_PasekNaGorze.Value = True Then
                            pasek = SettingsExporter.ColorBarHeightMm + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
                        Else
                            pasek = 0
                        End If
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then
                            marginesZnaczniki = MarkOffsetMargin
                        Else
                            marginesZnaczniki = 0
                        End If

                        Form_Glowna.sb_ParzystaNiezaleznie.Value = False

                        ' For example, a height of 320, an adjust of 300, a last cut of 2,
                        ' SheetOffsetY 0, a mark offset of 3 and no margin or bar give 10 − 2 + 3
                        ' = 11. The bottom case below yields −11.
                        Form_Glowna.DI_Y_Nieparzysta.Value = ((Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - PaperHeightAdjust) / 2) - Form_Glowna.nud_OstatniaScinka.Value + SheetOffsetY + offsetZnacznikow + marginesZnaczniki + pasek
                        Form_Glowna.DI_X_Nieparzysta.Value = 0
                    End If

                    If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemBottom.Symbol Then
                        If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True And Znaczniki_Paski.SB_PasekNaGorze.Value = True Then
                            'obsluga paska odsunięcia
                            pasek = SettingsExporter.ColorBarHeightMm + Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value
                        Else
                            pasek = 0
                        End If
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then
                            marginesZnaczniki = MarkOffsetMargin
                        Else
                            marginesZnaczniki = 0
                        End If


                        Form_Glowna.sb_ParzystaNiezaleznie.Value = False
                        Form_Glowna.DI_Y_Nieparzysta.Value = -(((Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - PaperHeightAdjust) / 2) - Form_Glowna.nud_OstatniaScinka.Value + SheetOffsetY + offsetZnacznikow + pasek + marginesZnaczniki)
                        Form_Glowna.DI_X_Nieparzysta.Value = 0
                    End If


                    If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemLeft.Symbol Then
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then
                            marginesZnaczniki = MarkOffsetMargin
                        Else
                            marginesZnaczniki = 0
                        End If

                        Form_Glowna.sb_ParzystaNiezaleznie.Value = False
                        ' Horizontal counterpart without the colour-bar term; the right case
                        ' negates the same sum.
                        Form_Glowna.DI_X_Nieparzysta.Value = ((Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - PaperWidthAdjust) / 2) - Form_Glowna.nud_OstatniaScinka.Value + SheetOffsetX + offsetZnacznikow + marginesZnaczniki
                        Form_Glowna.DI_Y_Nieparzysta.Value = 0
                    End If
                    If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemRight.Symbol Then
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then
                            marginesZnaczniki = MarkOffsetMargin
                        Else
                            marginesZnaczniki = 0
                        End If

                        Form_Glowna.sb_ParzystaNiezaleznie.Value = False
                        Form_Glowna.DI_X_Nieparzysta.Value = -(((Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - PaperWidthAdjust) / 2) - Form_Glowna.nud_OstatniaScinka.Value + SheetOffsetX + offsetZnacznikow + marginesZnaczniki)
                        Form_Glowna.DI_Y_Nieparzysta.Value = 0
                    End If

                    ' Each KeyPoint block above forces the independent switch off, so the
                    ' mirroring here runs whenever KeyPoint matches one of the four edges. Left
                    ' and right mirror X and keep Y, while top and bottom keep X and mirror Y.
                    If Form_Glowna.sb_ParzystaNiezaleznie.Value = False Then

                        If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemLeft.Symbol Then
                            Form_Glowna.DI_X_Parzysta.Value = -Form_Glowna.DI_X_Nieparzysta.Value
                            Form_Glowna.DI_Y_Parzysta.Value = Form_Glowna.DI_Y_Nieparzysta.Value
                        End If
                        If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemRight.Symbol Then
                            Form_Glowna.DI_X_Parzysta.Value = -Form_Glowna.DI_X_Nieparzysta.Value
                            Form_Glowna.DI_Y_Parzysta.Value = Form_Glowna.DI_Y_Nieparzysta.Value
                        End If
                        If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemTop.Symbol Then
                            Form_Glowna.DI_X_Parzysta.Value = Form_Glowna.DI_X_Nieparzysta.Value
                            Form_Glowna.DI_Y_Parzysta.Value = -Form_Glowna.DI_Y_Nieparzysta.Value
                        End If
                        If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemBottom.Symbol Then
                            Form_Glowna.DI_X_Parzysta.Value = Form_Glowna.DI_X_Nieparzysta.Value
                            Form_Glowna.DI_Y_Parzysta.Value = -Form_Glowna.DI_Y_Nieparzysta.Value
                        End If


                    End If

                End If


                ' With the last cut off, the odd values typed by the user stay as they are. The
                ' even values are mirrored from them unless the independent switch is on.
                If Form_Glowna.sb_OstatniaScinka.Value = False Then
                    If Form_Glowna.sb_ParzystaNiezaleznie.Value = False Then

                        If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemLeft.Symbol Then
                            Form_Glowna.DI_X_Parzysta.Value = -Form_Glowna.DI_X_Nieparzysta.Value
                            Form_Glowna.DI_Y_Parzysta.Value = Form_Glowna.DI_Y_Nieparzysta.Value
                        End If
                        If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemRight.Symbol Then
                            Form_Glowna.DI_X_Parzysta.Value = -Form_Glowna.DI_X_Nieparzysta.Value
                            Form_Glowna.DI_Y_Parzysta.Value = Form_Glowna.DI_Y_Nieparzysta.Value
                        End If
                        If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemTop.Symbol Then
                            Form_Glowna.DI_X_Parzysta.Value = Form_Glowna.DI_X_Nieparzysta.Value
                            Form_Glowna.DI_Y_Parzysta.Value = -Form_Glowna.DI_Y_Nieparzysta.Value
                        End If
                        If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemBottom.Symbol Then
                            Form_Glowna.DI_X_Parzysta.Value = Form_Glowna.DI_X_Nieparzysta.Value
                            Form_Glowna.DI_Y_Parzysta.Value = -Form_Glowna.DI_Y_Nieparzysta.Value
                        End If


                    End If


                End If
                ' Each pair of edge distances always adds up to (paper − adjust). For example,
                ' height 320, adjust 300 and shift 9 give OddTopOffset 19 and OddBottomOffset 1. These
                ' lines run whether or not the last cut is on.
                SettingsExporter.OddTopOffset = ((Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - PaperHeightAdjust) / 2) + Form_Glowna.DI_Y_Nieparzysta.Value
                SettingsExporter.OddBottomOffset = ((Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - PaperHeightAdjust) / 2) - Form_Glowna.DI_Y_Nieparzysta.Value

                ' Even top and bottom use the same rule with the even Y shift.
                SettingsExporter.EvenTopOffset = ((Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - PaperHeightAdjust) / 2) + Form_Glowna.DI_Y_Parzysta.Value
                SettingsExporter.EvenBottomOffset = ((Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value - PaperHeightAdjust) / 2) - Form_Glowna.DI_Y_Parzysta.Value

                ' Width counterpart. For example, a width of 720, an adjust of 700 and an X shift
                ' of −4 give a left offset of 6 and a right offset of 14.
                SettingsExporter.OddLeftOffset = ((Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - PaperWidthAdjust) / 2) + Form_Glowna.DI_X_Nieparzysta.Value
                SettingsExporter.OddRightOffset = ((Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - PaperWidthAdjust) / 2) - Form_Glowna.DI_X_Nieparzysta.Value

                SettingsExporter.EvenLeftOffset = ((Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - PaperWidthAdjust) / 2) + Form_Glowna.DI_X_Parzysta.Value
                SettingsExporter.EvenRightOffset = ((Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value - PaperWidthAdjust) / 2) - Form_Glowna.DI_X_Parzysta.Value


            End If
        End If

    End Sub

End Module
End Namespace
