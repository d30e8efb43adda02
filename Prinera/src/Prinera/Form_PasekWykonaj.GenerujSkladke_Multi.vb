' Builds and saves imposed PDF pages for the rows of DataGridView_Skladka_M. Only rows whose
' NUMER_STRONY_ARKUSZA_W_SKLADCE_M cell equals txtTak and whose 1-based entry in
' SettingsExporter.PageSelectionFlags is set are processed. Each chosen row gets one or two
' passes. A pass writes margins into My.Settings and the page size into
' SettingsExporter.PaddingTop and PaddingLeft, creates ImpositionState.SourcePage and calls the
' drawing routines in a fixed order, so later calls paint over earlier ones. The page may then get
' a trim box or be turned 180 degrees through a temporary PDF before it is added to a single-page
' document, the collated MyDocumentMerge or the duplex MyDocumentMergeArkusz. State is shared
' through StripDrawer.SignatureRowIndex, ImpositionState, LayoutCalculator and the My.Settings
' margins, which this method does not restore, and the run stops early on a locked output file, a
' rotation request or a failed save.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Security.Permissions
Imports System.Math
Imports ceTe.DynamicPDF.Merger
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports System.Management
Imports System.IO
Imports SettingsExport
Imports PrintLayout
Imports App.Geometry
Imports Imposition
Imports SignatureDrawing
Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

#Region "USTAWIENIA ZESZYTÓW"
    ''' <summary>
    ''' Takes no parameters: it reads its options straight from the controls of Form_Glowna,
    ''' Form_Opcje, Znaczniki_Paski and Form_PrzesuniecieLP_na_plycie. Its results are the saved
    ''' files and the shared state it leaves behind, not a return value.
    ''' </summary>
    Public Sub GenerujSkladke_Multi()
        ' ApplyPaperMargins runs before the four margins are copied below, so the saved copies
        ' hold the values as they stand after that call.
        ImpositionState.IsSplitPages = False
        ImpositionState.ApplyPaperMargins()
        ' The left and right copies are the base that the offset-mode branches restore before
        ' adding a shift. Restoring first keeps a shift from piling onto the previous row's or
        ' pass's shift.
        Dim lewy_margines_temp As Single = My.Settings.MarginesLewy
        Dim prawy_margines_temp As Single = My.Settings.MarginesPrawy
        Dim gorny_margines_temp As Single = My.Settings.MarginesGorny
        Dim dolny_margines_temp As Single = My.Settings.MarginesDolny

        ' Cleared here so that the check after the strip drawing reacts only to a rotation
        ' requested during this run.
        ImpositionState.IsRotated = False
        ' LayoutCalculator.BuildLayout runs only for these three binding buttons. For any other
        ' binding, the layout state is used as it already stands.
        If Form_Glowna.BI_ZeszytowaAWA.Checked = True Or Form_Glowna.BI_ZeszytowaANA.Checked = True Or Form_Glowna.BI_4Powielone.Checked = True Then
            LayoutCalculator.BuildLayout()
        End If

        ' NULLWIERSZ1 and NULLWIERSZ2 are the first and last row indexes the main loop visits.
        Dim NULLWIERSZ1 As Integer = 0
        Dim NULLWIERSZ2 As Integer = 0
        ' The even row that may complete the duplex document of the odd row processed last.
        Dim wiersz_parzysty As Integer = -1
        ' ReDim without Preserve throws away earlier contents and sizes both arrays 0 to
        ' CurrentMode by 0 to ColumnCount. It uses the dimensions as they stand after the optional
        ' BuildLayout call above.
        ReDim LayoutCalculator.HalfLayoutA(LayoutCalculator.CurrentMode, LayoutCalculator.ColumnCount)
        ReDim LayoutCalculator.ContributionTable(LayoutCalculator.CurrentMode, LayoutCalculator.ColumnCount)

        ' With decorations on, a row never gets a second pass; the same forcing is applied again
        ' inside the loop after the pass count has been chosen.
        If SettingsExporter.DecorationsEnabled = True Then _duplexPassCount = 1

        If SettingsExporter.DecorationsEnabled = True Then
            ' With decorations on, the scan stops at the first txtTak row and both bounds point at
            ' it, so at most one row is exported. Example: rows 0 to 5 with txtTak first at row 2
            ' give NULLWIERSZ1 = NULLWIERSZ2 = 2. If no row matches, both bounds stay 0, and the
            ' txtTak test inside the loop then skips row 0.
            For StripDrawer.SignatureRowIndex = 0 To Form_Glowna.DataGridView_Skladka_M.RowCount - 1
                If Form_Glowna.DataGridView_Skladka_M.Item(NUMER_STRONY_ARKUSZA_W_SKLADCE_M, StripDrawer.SignatureRowIndex).Value = My.Resources.ResourceStrings.txtTak Then
                    NULLWIERSZ1 = StripDrawer.SignatureRowIndex
                    NULLWIERSZ2 = StripDrawer.SignatureRowIndex
                    Exit For
                End If
            Next
        Else
            ' Without decorations every row is visited. An empty grid gives the range 0 To -1, so
            ' the loop body never runs.
            NULLWIERSZ1 = 0
            NULLWIERSZ2 = Form_Glowna.DataGridView_Skladka_M.RowCount - 1
        End If

        ' StripDrawer.SignatureRowIndex is a shared member used as the loop counter, so any routine that
        ' reads it during this pass sees the current row.
        For StripDrawer.SignatureRowIndex = NULLWIERSZ1 To NULLWIERSZ2

            ' Selects the first cell of the row being processed, so the grid shows which row is
            ' current.
            If LayoutCalculator.ForceSecondaryGrid Then
                Form_Glowna.DataGridView_Skladka_M.Item(0, StripDrawer.SignatureRowIndex).Selected = True
            End If

            ' Tested at the top of every row, before any page for that row is built. Once the
            ' output file is locked, the form closes and no later row is processed.
            If ImpositionState.IsOutputFileLocked = True Then
                Me.Close()
                Exit Sub
            End If

            ' VB And evaluates both operands, so PageSelectionFlags is read for every visited row,
            ' even one that fails the txtTak test. The flags are indexed one above the grid row.
            If Form_Glowna.DataGridView_Skladka_M.Item(NUMER_STRONY_ARKUSZA_W_SKLADCE_M, StripDrawer.SignatureRowIndex).Value = My.Resources.ResourceStrings.txtTak And SettingsExporter.PageSelectionFlags(StripDrawer.SignatureRowIndex + 1) Then
                '==========================
                '==========================
                _duplexPassCount = 0
                ' aktualna is the pass number: 1 on the first pass and 2 on the second. The
                ' margin, axis, trim-box, perfector and duplex steps below all branch on it.
                aktualna = 1
                ' Two passes are made only when the add-even checkbox is both enabled and ticked,
                ' offset mode is off and the row's paper type is txtStrNiepParz. Every other row
                ' gets one pass. Example: a txtStrParz row with the checkbox ticked still gets 1.
                If Form_Glowna.ChB_Cyfra_DodajParzysta.Enabled = True And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = True And Form_Glowna.RB_TrybOffsetowy.Value = False Then
                    'strona parzysta
                    If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrNiepParz Then
                        _duplexPassCount = 2
                    Else
                        _duplexPassCount = 1
                    End If
                Else
                    _duplexPassCount = 1
                End If

                ' Overrides the choice just made, so with decorations on even a txtStrNiepParz row
                ' gets a single pass.
                If SettingsExporter.DecorationsEnabled = True Then _duplexPassCount = 1

                For aktualna = 1 To _duplexPassCount

                    ' Progress advances once per pass, not once per row. Example: after the
                    ' increment, Value 3 with Maximum 12 gives CInt(0.25 * 100) = 25, shown as
                    ' 25%.
                    ProgressBarX2.Value = ProgressBarX2.Value + 1
                    ProgressBarX2.Text = My.Resources.ResourceStrings.txtPlik & " " & ProgressBarX2.Value & " " & My.Resources.ResourceStrings.txtz & " " & ProgressBarX2.Maximum & " " & My.Resources.ResourceStrings.txtESC & My.Resources.ResourceStrings.txtst
                    LabelX1.Text = CInt((ProgressBarX2.Value / ProgressBarX2.Maximum) * 100) & "%"
                    '=====================STRONA 
                    '=====================STRONA NIEPARZYSTA
                    If aktualna = 1 Then
                        ' Offset mode: the page size comes from Final_HPZ and Final_VPZ, and only
                        ' the left and right margins change; the top and bottom margins keep their
                        ' current values.
                        If Form_Glowna.RB_TrybOffsetowy.Value = True Then

                            SettingsExporter.PaddingTop = Form_Glowna.Final_HPZ
                            SettingsExporter.PaddingLeft = Form_Glowna.Final_VPZ

                            ' Each of the three blocks here restores left and right from the saved
                            ' copies, then shifts the content sideways. Left grows by the shift
                            ' and right shrinks by it, so their sum is unchanged. Example: saved
                            ' left 10, right 10 and nud_PNP 3 give left 13 and right 7. txtStrNiep
                            ' and txtStrNiepParz rows use nud_PNP, txtStrParz rows use nud_PP, and
                            ' other types keep the saved values. The blocks use identical
                            ' arithmetic, so when several conditions hold the result equals a
                            ' single application.
                            If Form_Glowna.sb_RozmiarPlyty.Checked = True Or Form_Glowna.sb_RozmiarPapieru.Checked = True Or Form_Glowna.sb_RozmiarPapieruChwyt.Checked = True Or Form_Glowna.sb_RozmiarMakiety.Checked = True Then
                                My.Settings.MarginesLewy = lewy_margines_temp
                                My.Settings.MarginesPrawy = prawy_margines_temp
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrNiep Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrNiepParz Then
                                    My.Settings.MarginesLewy = My.Settings.MarginesLewy + Form_PrzesuniecieLP_na_plycie.nud_PNP.Value
                                    My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - Form_PrzesuniecieLP_na_plycie.nud_PNP.Value
                                End If
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrParz Then
                                    My.Settings.MarginesLewy = My.Settings.MarginesLewy + Form_PrzesuniecieLP_na_plycie.nud_PP.Value
                                    My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - Form_PrzesuniecieLP_na_plycie.nud_PP.Value
                                End If
                            End If

                            ' Same restore-and-shift, applied when sb_PoleZadruku is checked and
                            ' its ZMB switch is on.
                            If Form_Glowna.sb_PoleZadruku.Checked = True And Form_Glowna.sb_PoleZadruku_ZMB.Value = True Then
                                My.Settings.MarginesLewy = lewy_margines_temp
                                My.Settings.MarginesPrawy = prawy_margines_temp

                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrNiep Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrNiepParz Then
                                    My.Settings.MarginesLewy = My.Settings.MarginesLewy + Form_PrzesuniecieLP_na_plycie.nud_PNP.Value
                                    My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - Form_PrzesuniecieLP_na_plycie.nud_PNP.Value
                                End If
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrParz Then
                                    My.Settings.MarginesLewy = My.Settings.MarginesLewy + Form_PrzesuniecieLP_na_plycie.nud_PP.Value
                                    My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - Form_PrzesuniecieLP_na_plycie.nud_PP.Value
                                End If
                            End If


                            ' Same restore-and-shift again, for sb_PoleZadrukuChwyt with its ZMB
                            ' switch on.
                            If Form_Glowna.sb_PoleZadrukuChwyt.Checked = True And Form_Glowna.sb_PoleZadrukuChwyt_ZMB.Value = True Then
                                My.Settings.MarginesLewy = lewy_margines_temp
                                My.Settings.MarginesPrawy = prawy_margines_temp
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrNiep Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrNiepParz Then
                                    My.Settings.MarginesLewy = My.Settings.MarginesLewy + Form_PrzesuniecieLP_na_plycie.nud_PNP.Value
                                    My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - Form_PrzesuniecieLP_na_plycie.nud_PNP.Value
                                End If
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrParz Then
                                    My.Settings.MarginesLewy = My.Settings.MarginesLewy + Form_PrzesuniecieLP_na_plycie.nud_PP.Value
                                    My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - Form_PrzesuniecieLP_na_plycie.nud_PP.Value
                                End If
                            End If

                        End If
                        ' Digital mode with SB_PZ_CyfraPapier off: the page size is the paper size
                        ' plus the margins as they currently stand, with nothing restored from the
                        ' saved copies first. Example: PaperWidthAdjust 210 with left and right
                        ' margins of 5 each gives PaddingTop 220.
                        If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                            If Form_Glowna.SB_PZ_CyfraPapier.Value = False Then
                                SettingsExporter.PaddingTop = ImpositionState.PaperWidthAdjust + My.Settings.MarginesPrawy + My.Settings.MarginesLewy
                                SettingsExporter.PaddingLeft = ImpositionState.PaperHeightAdjust + My.Settings.MarginesDolny + My.Settings.MarginesGorny
                            End If

                            ' With SB_PZ_CyfraPapier on, a positive width or height in the NUD
                            ' controls wins; zero or less falls back to the paper size. Example:
                            ' NUD width 0 and PaperWidthAdjust 210 give PaddingTop 210.
                            If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                                If Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value > 0 Then
                                    SettingsExporter.PaddingTop = Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value
                                Else
                                    SettingsExporter.PaddingTop = ImpositionState.PaperWidthAdjust
                                End If

                                If Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value > 0 Then
                                    SettingsExporter.PaddingLeft = Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value
                                Else
                                    SettingsExporter.PaddingLeft = ImpositionState.PaperHeightAdjust
                                End If
                            End If


                            ' These margin overrides run after the padding is set, but only when
                            ' SB_PZ_CyfraPapier is on, where the padding above does not use the
                            ' margins, so the order does not affect the page size. txtStrNiep and
                            ' txtStrNiepParz rows take the Odd offsets, while txtStrParz rows take
                            ' the Even offsets in the next block. A non-positive NUD width zeroes
                            ' left and right, and a non-positive NUD height zeroes top and bottom.
                            If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrNiep Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrNiepParz Then
                                If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then

                                    If Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value > 0 Then
                                        My.Settings.MarginesLewy = SettingsExporter.OddLeftOffset
                                        My.Settings.MarginesPrawy = SettingsExporter.OddRightOffset
                                    Else
                                        My.Settings.MarginesLewy = 0
                                        My.Settings.MarginesPrawy = 0
                                    End If

                                    If Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value > 0 Then
                                        My.Settings.MarginesGorny = SettingsExporter.OddTopOffset
                                        My.Settings.MarginesDolny = SettingsExporter.OddBottomOffset
                                    Else
                                        My.Settings.MarginesGorny = 0
                                        My.Settings.MarginesDolny = 0
                                    End If
                                End If
                            End If
                            If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrParz Then
                                If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                                    If Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value > 0 Then
                                        My.Settings.MarginesPrawy = SettingsExporter.EvenRightOffset
                                        My.Settings.MarginesLewy = SettingsExporter.EvenLeftOffset
                                    Else
                                        My.Settings.MarginesPrawy = 0
                                        My.Settings.MarginesLewy = 0
                                    End If
                                    If Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value > 0 Then
                                        My.Settings.MarginesGorny = SettingsExporter.EvenTopOffset
                                        My.Settings.MarginesDolny = SettingsExporter.EvenBottomOffset
                                    Else
                                        My.Settings.MarginesGorny = 0
                                        My.Settings.MarginesDolny = 0
                                    End If
                                End If
                            End If

                        End If

                    End If

                    '=====================STRONA 
                    '=====================STRONA PARZYSTA
                    If aktualna = 2 Then
                        ' The second pass repeats the first-pass settings. Because the row's
                        ' paper-type cell is unchanged, a txtStrNiepParz row again gets the
                        ' nud_PNP shift and the Odd offsets here. Only the axes and the trim-box
                        ' shift below switch to the Parzysta values on this pass.
                        If Form_Glowna.RB_TrybOffsetowy.Value = True Then

                            SettingsExporter.PaddingTop = Form_Glowna.Final_HPZ
                            SettingsExporter.PaddingLeft = Form_Glowna.Final_VPZ

                            If Form_Glowna.sb_RozmiarPlyty.Checked = True Or Form_Glowna.sb_RozmiarPapieru.Checked = True Or Form_Glowna.sb_RozmiarPapieruChwyt.Checked = True Or Form_Glowna.sb_RozmiarMakiety.Checked = True Then
                                My.Settings.MarginesLewy = lewy_margines_temp
                                My.Settings.MarginesPrawy = prawy_margines_temp
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrNiep Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrNiepParz Then
                                    My.Settings.MarginesLewy = My.Settings.MarginesLewy + Form_PrzesuniecieLP_na_plycie.nud_PNP.Value
                                    My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - Form_PrzesuniecieLP_na_plycie.nud_PNP.Value
                                End If
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrParz Then
                                    My.Settings.MarginesLewy = My.Settings.MarginesLewy + Form_PrzesuniecieLP_na_plycie.nud_PP.Value
                                    My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - Form_PrzesuniecieLP_na_plycie.nud_PP.Value
                                End If
                            End If


                            If Form_Glowna.sb_PoleZadruku.Checked = True And Form_Glowna.sb_PoleZadruku_ZMB.Value = True Then
                                My.Settings.MarginesLewy = lewy_margines_temp
                                My.Settings.MarginesPrawy = prawy_margines_temp
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrNiep Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrNiepParz Then
                                    My.Settings.MarginesLewy = My.Settings.MarginesLewy + Form_PrzesuniecieLP_na_plycie.nud_PNP.Value
                                    My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - Form_PrzesuniecieLP_na_plycie.nud_PNP.Value
                                End If
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrParz Then
                                    My.Settings.MarginesLewy = My.Settings.MarginesLewy + Form_PrzesuniecieLP_na_plycie.nud_PP.Value
                                    My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - Form_PrzesuniecieLP_na_plycie.nud_PP.Value
                                End If
                            End If

                            If Form_Glowna.sb_PoleZadrukuChwyt.Checked = True And Form_Glowna.sb_PoleZadrukuChwyt_ZMB.Value = True Then
                                My.Settings.MarginesLewy = lewy_margines_temp
                                My.Settings.MarginesPrawy = prawy_margines_temp
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrNiep Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrNiepParz Then
                                    My.Settings.MarginesLewy = My.Settings.MarginesLewy + Form_PrzesuniecieLP_na_plycie.nud_PNP.Value
                                    My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - Form_PrzesuniecieLP_na_plycie.nud_PNP.Value
                                End If
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrParz Then
                                    My.Settings.MarginesLewy = My.Settings.MarginesLewy + Form_PrzesuniecieLP_na_plycie.nud_PP.Value
                                    My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - Form_PrzesuniecieLP_na_plycie.nud_PP.Value
                                End If
                            End If

                        End If
                        ' Digital-mode page size and margins for the second pass, computed exactly
                        ' as in the first.
                        If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                            If Form_Glowna.SB_PZ_CyfraPapier.Value = False Then
                                SettingsExporter.PaddingTop = ImpositionState.PaperWidthAdjust + My.Settings.MarginesPrawy + My.Settings.MarginesLewy
                                SettingsExporter.PaddingLeft = ImpositionState.PaperHeightAdjust + My.Settings.MarginesDolny + My.Settings.MarginesGorny
                            End If
                            If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                                If Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value > 0 Then
                                    SettingsExporter.PaddingTop = Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value
                                Else
                                    SettingsExporter.PaddingTop = ImpositionState.PaperWidthAdjust
                                End If
                                If Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value > 0 Then
                                    SettingsExporter.PaddingLeft = Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value
                                Else
                                    SettingsExporter.PaddingLeft = ImpositionState.PaperHeightAdjust
                                End If
                            End If

                            If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrNiep Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrNiepParz Then
                                If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                                    If Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value > 0 Then
                                        My.Settings.MarginesLewy = SettingsExporter.OddLeftOffset
                                        My.Settings.MarginesPrawy = SettingsExporter.OddRightOffset
                                    Else
                                        My.Settings.MarginesLewy = 0
                                        My.Settings.MarginesPrawy = 0
                                    End If
                                    If Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value > 0 Then
                                        My.Settings.MarginesGorny = SettingsExporter.OddTopOffset
                                        My.Settings.MarginesDolny = SettingsExporter.OddBottomOffset
                                    Else
                                        My.Settings.MarginesGorny = 0
                                        My.Settings.MarginesDolny = 0
                                    End If
                                End If
                            End If

                            If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrParz Then
                                If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                                    If Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value > 0 Then
                                        My.Settings.MarginesPrawy = SettingsExporter.EvenRightOffset
                                        My.Settings.MarginesLewy = SettingsExporter.EvenLeftOffset
                                    Else
                                        My.Settings.MarginesPrawy = 0
                                        My.Settings.MarginesLewy = 0
                                    End If
                                    If Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value > 0 Then
                                        My.Settings.MarginesGorny = SettingsExporter.EvenTopOffset
                                        My.Settings.MarginesDolny = SettingsExporter.EvenBottomOffset
                                    Else
                                        My.Settings.MarginesGorny = 0
                                        My.Settings.MarginesDolny = 0
                                    End If
                                End If
                            End If

                        End If
                    End If
                    '=====================EKSPORT =======================
                    '=======================PDF
                    'rozmiar strony to rozmiar zwykly mnimalny
                    Dim JW As Single = SettingsExporter.PaddingTop * SettingsExporter.UnitScale
                    ' JW and JH are the page width and height in PDF units: PaddingTop and
                    ' PaddingLeft multiplied by SettingsExporter.UnitScale. PaddingTop feeds the
                    ' width and PaddingLeft feeds the height.
                    Dim JH As Single = SettingsExporter.PaddingLeft * SettingsExporter.UnitScale
                    ' Val reads the leading number and CInt rounds it, so szablon_sk and
                    ' szablon_lp1 keep only the numeric part, stored as text. Example: a cell
                    ' holding "07" gives "7".
                    Dim szablon_sk As String = CInt(Val(Form_Glowna.DataGridView_Skladka_M.Item(NUMER_ZESZYTU, StripDrawer.SignatureRowIndex).Value))
                    Dim szablon_lp1 As String = CInt(Val(Form_Glowna.DataGridView_Skladka_M.Item(NUMER_KOLEJNOSCI_STRONY, StripDrawer.SignatureRowIndex).Value))
                    ' szablon_nd is the raw paper-type text that every later comparison with
                    ' txtStrNiep, txtStrParz and txtStrNiepParz uses. szablon_lp2 keeps the raw
                    ' order-number text, which is not reduced by Val.
                    Dim szablon_nd As String = Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value
                    Dim szablon_lp2 As String = Form_Glowna.DataGridView_Skladka_M.Item(NUMER_KOLEJNOSCI_STRONY, StripDrawer.SignatureRowIndex).Value
                    Dim szablon_f1 As String = Form_Glowna.DataGridView_Skladka_M.Item(Nazwa_produktu_M, StripDrawer.SignatureRowIndex).Value
                    ' Each checked binding button appends its own suffix to the title. The buttons
                    ' are tested independently, so if several were checked, several suffixes would
                    ' be added. SzytoKlejona puts GridStep into its suffix, and SzytoKlejona4 puts
                    ' SettingsExporter.RowCount into its suffix.
                    If Form_Glowna.BI_SzytoKlejona.Checked = True Then szablon_f1 = szablon_f1 & " " & My.Resources.ResourceStrings.txtSK & SettingsExporter.GridStep & My.Resources.ResourceStrings.txtst
                    If Form_Glowna.BI_KlejonaAOA.Checked = True Then szablon_f1 = szablon_f1 & " " & My.Resources.ResourceStrings.txtK_AOA & My.Resources.ResourceStrings.txtst
                    If Form_Glowna.BI_ZeszytowaAWA.Checked = True Then szablon_f1 = szablon_f1 & " " & My.Resources.ResourceStrings.txtZ_AWA & My.Resources.ResourceStrings.txtst
                    If Form_Glowna.BI_KlejonaANA.Checked = True Then szablon_f1 = szablon_f1 & " " & My.Resources.ResourceStrings.txtK_ANA & My.Resources.ResourceStrings.txtst
                    If Form_Glowna.BI_ZeszytowaANA.Checked = True Then szablon_f1 = szablon_f1 & " " & My.Resources.ResourceStrings.txtZ_ANA & My.Resources.ResourceStrings.txtst
                    If Form_Glowna.BI_StronyPowielone.Checked = True Then szablon_f1 = szablon_f1 & " " & My.Resources.ResourceStrings.txtK_SP & My.Resources.ResourceStrings.txtst
                    If Form_Glowna.BI_4Powielone.Checked = True Then szablon_f1 = szablon_f1 & " " & My.Resources.ResourceStrings.txtZ_4P & My.Resources.ResourceStrings.txtst
                    If Form_Glowna.BI_KartkiPowieloneK.Checked = True Then szablon_f1 = szablon_f1 & " " & My.Resources.ResourceStrings.txtK_KP & My.Resources.ResourceStrings.txtst
                    If Form_Glowna.BI_SzytoKlejona4.Checked = True Then szablon_f1 = szablon_f1 & " " & My.Resources.ResourceStrings.txtSK4 & SettingsExporter.RowCount & My.Resources.ResourceStrings.txtst

                    If Form_Opcje.SB_fraza.Value = True Then
                        Dim szablon_fraza As String = "FRAZA IMPOZYCJA" & My.Resources.ResourceStrings.txtFraza_impozycja
                    End If
                    ' szablon_f1lp1 is filled only for the two SzytoKlejona bindings; for every
                    ' other binding it stays an empty string.
                    Dim szablon_f1lp1 As String = ""
                    If Form_Glowna.BI_SzytoKlejona.Checked = True Or Form_Glowna.BI_SzytoKlejona4.Checked = True Then
                        szablon_f1lp1 = Form_Glowna.DataGridView_Skladka_M.Item(NUMER_ZESZYTU, StripDrawer.SignatureRowIndex).Value
                        ' Left-pads the raw signature number with zeros to the digit count of the
                        ' last row's NUMER_ZESZYTU. Example: a last row of 12 and a current value
                        ' of 3 give one zero, so the result is "03".
                        If Len(CStr(Val(szablon_f1lp1))) < Len(CStr(Val(Form_Glowna.DataGridView_Skladka_M.Item(NUMER_ZESZYTU, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value))) Then
                            Dim licznik_formy As Integer = 0
                            Dim znak_zero As String = ""
                            Dim szablon_DOpisu As Integer = (Len(CStr(Val(Form_Glowna.DataGridView_Skladka_M.Item(NUMER_ZESZYTU, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value))) - Len(CStr(Val(szablon_f1lp1))))
                            For licznik_formy = 1 To szablon_DOpisu
                                znak_zero = znak_zero & "0"
                            Next
                            szablon_f1lp1 = znak_zero & szablon_f1lp1
                        End If
                        ' Puts the first character of txtSkladka, upper-cased, in front of the
                        ' padded number.
                        szablon_f1lp1 = Microsoft.VisualBasic.Left(My.Resources.ResourceStrings.txtSkladka, 1).ToUpper & szablon_f1lp1
                    Else
                        szablon_f1lp1 = ""
                    End If
                    '=======================
                    ImpositionState.OutputFilePrefix = szablon_lp2
                    ' Same zero padding for the page order number, measured against the last row,
                    ' so the prefixes of all rows have equal length. Example: a last row of 120
                    ' and a current value of 7 give "007".
                    If Len(CStr(Val(ImpositionState.OutputFilePrefix))) < Len(CStr(Val(Form_Glowna.DataGridView_Skladka_M.Item(NUMER_KOLEJNOSCI_STRONY, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value))) Then
                        Dim licznik_formy As Integer = 0
                        Dim znak_zero As String = ""
                        Dim szablon_DOpisu As Integer = (Len(CStr(Val(Form_Glowna.DataGridView_Skladka_M.Item(NUMER_KOLEJNOSCI_STRONY, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value))) - Len(CStr(Val(ImpositionState.OutputFilePrefix))))
                        For licznik_formy = 1 To szablon_DOpisu
                            znak_zero = znak_zero & "0"
                        Next
                        ImpositionState.OutputFilePrefix = znak_zero & ImpositionState.OutputFilePrefix
                    End If

                    '=======================
                    Okresl_nazwe_pliku_solo(szablon_f1, szablon_f1lp1, ImpositionState.OutputFilePrefix, 1, aktualna, szablon_nd)


                    ' Path.GetDirectoryName keeps only the folder part of
                    ' ImpositionState.LastErrorCode; the result is later handed to
                    ' GenerujPreviewJPG.
                    Dim szablon_ndx As String = System.IO.Path.GetDirectoryName(ImpositionState.LastErrorCode)

                    ' A fresh single-page document is made on every pass. It receives this pass's
                    ' page only when one of the single-save conditions further down holds.
                    MyDocumentMergeStrona = New MergeDocument
                    ' The new page is JW by JH with zero margins, and it replaces whatever page
                    ' the previous pass left in ImpositionState.SourcePage.
                    ImpositionState.SourcePage = New Page(JW, JH, 0)
                    If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithPrimaryArea(ImpositionState.SourcePage)


                    Dim color_marginesy As ceTe.DynamicPDF.Color = New CmykColor(0, 0, 0, 0)
                    Dim color_czerwony As ceTe.DynamicPDF.Color = New CmykColor(0, 1, 1, 0.1)
                    Dim color_DF As ceTe.DynamicPDF.Color = New CmykColor(0, 0, 0.3, 0.3)

                    ' Draws a thin centre cross for decorations with digital paper in digital
                    ' mode. CMYK components run from 0 to 1 in this library, so this colour is a
                    ' light yellow-grey tint.
                    If SettingsExporter.DecorationsEnabled = True And Form_Glowna.SB_PZ_CyfraPapier.Value = True And Form_Glowna.RB_TrybOffsetowy.Value = False Then
                        ImpositionState.SourcePage.Elements.Add(New Line(JW / 2, 0, JW / 2, JH, 0.5, color_DF))
                        ImpositionState.SourcePage.Elements.Add(New Line(0, JH / 2, JW, JH / 2, 0.5, color_DF))
                    End If

                    ' Loads this row's data into LayoutCalculator, in this order, before any of
                    ' the drawing calls that follow.
                    LayoutCalculator.LoadContributionColumn(StripDrawer.SignatureRowIndex)
                    LayoutCalculator.LoadGridColumn(StripDrawer.SignatureRowIndex)
                    LayoutCalculator.UpdateEdgeOffsets()
                    ' Mockups are drawn here, beneath the later content, only when the on-top
                    ' option is off. The matching block after the fold marks handles the on-top
                    ' case. Elements added later paint over earlier ones, so this choice decides
                    ' whether marks cover the mockup. The argument passed is the last character of
                    ' the paper-type text.
                    If Form_Opcje.SB_UmiescMakiety.Value = True Then
                        If Form_Glowna.RB_TrybOffsetowy.Value = True Then
                            If Form_Glowna.sb_RozmiarMakiety.Checked = True And Form_Glowna.sb_RozmiarMakiety.Enabled = True Then
                                If Form_Glowna.RB_MakietaNajwyzej.Value = False Then RysujMakiete(Microsoft.VisualBasic.Right(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value, 1))
                            End If
                        End If

                        If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                            If Form_Glowna.SB_DodajMakieteCyfra.Value = True And Form_Glowna.SB_DodajMakieteCyfra.Enabled = True Then
                                If Form_Glowna.RB_MakietaCyfraNajwyzej.Value = False Then RysujMakiete_cyfra(Microsoft.VisualBasic.Right(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value, 1))
                            End If
                        End If
                    End If
                    ' Axes are shifted by the DI_X and DI_Y values scaled by UnitScale. Example:
                    ' JW 600 and DI_X_Nieparzysta 2 with scale u put the vertical axis at x = 300
                    ' + 2u. txtStrNiep rows and the first pass of a txtStrNiepParz row use the
                    ' Nieparzysta offsets; txtStrParz rows and the second pass use the Parzysta
                    ' offsets.
                    If Form_Glowna.RB_TrybOffsetowy.Value = False And Form_Glowna.SB_PZ_CyfraPapier.Value = True And Form_Glowna.sb_OsiePapieru.Value = True Then
                        Dim color_osie As CmykColor = New CmykColor(0, 0, 0, 0.25)
                        If szablon_nd = My.Resources.ResourceStrings.txtStrNiep Then
                            ImpositionState.SourcePage.Elements.Add(New Line((JW / 2 + (Form_Glowna.DI_X_Nieparzysta.Value * SettingsExporter.UnitScale)), 0, (JW / 2 + (Form_Glowna.DI_X_Nieparzysta.Value * SettingsExporter.UnitScale)), (JH), 0.5, color_osie, LineStyle.Solid))
                            ImpositionState.SourcePage.Elements.Add(New Line(0, (JH / 2 + (Form_Glowna.DI_Y_Nieparzysta.Value * SettingsExporter.UnitScale)), (JW), (JH / 2 + (Form_Glowna.DI_Y_Nieparzysta.Value * SettingsExporter.UnitScale)), 0.5, color_osie, LineStyle.Solid))
                        End If
                        If szablon_nd = My.Resources.ResourceStrings.txtStrNiepParz And aktualna = 1 Then
                            ImpositionState.SourcePage.Elements.Add(New Line((JW / 2 + (Form_Glowna.DI_X_Nieparzysta.Value * SettingsExporter.UnitScale)), 0, (JW / 2 + (Form_Glowna.DI_X_Nieparzysta.Value * SettingsExporter.UnitScale)), (JH), 0.5, color_osie, LineStyle.Solid))
                            ImpositionState.SourcePage.Elements.Add(New Line(0, (JH / 2 + (Form_Glowna.DI_Y_Nieparzysta.Value * SettingsExporter.UnitScale)), (JW), (JH / 2 + (Form_Glowna.DI_Y_Nieparzysta.Value * SettingsExporter.UnitScale)), 0.5, color_osie, LineStyle.Solid))
                        End If
                        If szablon_nd = My.Resources.ResourceStrings.txtStrParz Then
                            ImpositionState.SourcePage.Elements.Add(New Line((JW / 2 + (Form_Glowna.DI_X_Parzysta.Value * SettingsExporter.UnitScale)), 0, (JW / 2 + (Form_Glowna.DI_X_Parzysta.Value * SettingsExporter.UnitScale)), (JH), 0.5, color_osie, LineStyle.Solid))
                            ImpositionState.SourcePage.Elements.Add(New Line(0, (JH / 2 + (Form_Glowna.DI_Y_Parzysta.Value * SettingsExporter.UnitScale)), (JW), (JH / 2 + (Form_Glowna.DI_Y_Parzysta.Value * SettingsExporter.UnitScale)), 0.5, color_osie, LineStyle.Solid))
                        End If
                        If szablon_nd = My.Resources.ResourceStrings.txtStrNiepParz And aktualna = 2 Then
                            ImpositionState.SourcePage.Elements.Add(New Line((JW / 2 + (Form_Glowna.DI_X_Parzysta.Value * SettingsExporter.UnitScale)), 0, (JW / 2 + (Form_Glowna.DI_X_Parzysta.Value * SettingsExporter.UnitScale)), (JH), 0.5, color_osie, LineStyle.Solid))
                            ImpositionState.SourcePage.Elements.Add(New Line(0, (JH / 2 + (Form_Glowna.DI_Y_Parzysta.Value * SettingsExporter.UnitScale)), (JW), (JH / 2 + (Form_Glowna.DI_Y_Parzysta.Value * SettingsExporter.UnitScale)), 0.5, color_osie, LineStyle.Solid))
                        End If

                        Dim color_cross As CmykColor = New CmykColor(0, 0, 0, 0.5)
                        ' The dashed cross always sits at the exact page centre, so any shift of
                        ' the solid axes drawn above shows against it.
                        ImpositionState.SourcePage.Elements.Add(New Line(JW / 2, 0, JW / 2, JH, 0.5, color_cross, LineStyle.DashLarge))
                        ImpositionState.SourcePage.Elements.Add(New Line(0, JH / 2, JW, JH / 2, 0.5, color_cross, LineStyle.DashLarge))

                        RysujPozycjonowanie()
                    End If

                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                        RysujPapier()
                    End If

                    ' The imposition itself is drawn only when the layout is not a full sheet.
                    ' With a full sheet, only marks are added to the page.
                    If LayoutCalculator.IsFullSheet = False Then
                        WykonajImpozycje_Multi(StripDrawer.SignatureRowIndex)
                    End If

                    ' Density strips are drawn here, under the marks that follow, when the on-top
                    ' option is off; the block after the cut marks draws them when it is on.
                    ' sb_PaskiZewnetrzne chooses between the external and the defined variant.
                    If Form_Opcje.SB_PaskiDensytometryczneNad.Value = False Then
                        If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True Then
                            If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = False Then
                                RysujBrodzikiDefiniowane()
                            End If
                            If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = True Then
                                RysujBrodzikiZewnetrzne()
                            End If
                        End If
                    End If

                    ' A drawing routine above may have set IsRotated. In that case the page and
                    ' the single-page document are dropped and the whole method returns, so
                    ' nothing from this pass is saved and no later pass or row is built.
                    If ImpositionState.IsRotated = True Then
                        MyDocumentMergeStrona = Nothing
                        ImpositionState.SourcePage = Nothing

                        Exit Sub
                    End If

                    Oblicz_NajdluzszySpad_NajdluzszyZnacznik()
                    RysujPasery()

                    If Form_Glowna.ButtonX_ZnacznikiOpis.Checked = True Then

                        ' PrzygotujOpis gets the raw signature number, order number and paper
                        ' type. The description is placed only if _pageDescription is not empty
                        ' after that call.
                        PrzygotujOpis(Form_Glowna.DataGridView_Skladka_M.Item(NUMER_ZESZYTU, StripDrawer.SignatureRowIndex).Value, Form_Glowna.DataGridView_Skladka_M.Item(NUMER_KOLEJNOSCI_STRONY, StripDrawer.SignatureRowIndex).Value, Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value)
                        If _pageDescription <> "" Then
                            DodajOpis()
                        End If
                    End If
                    'spady
                    RysujPasery2()
                    ' The vertical strip is drawn only when the cut-mark button is checked; the
                    ' cut marks themselves follow after the gross and net marks.
                    If Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = True Then
                        RysujPasekPionowy(StripDrawer.SignatureRowIndex)
                    End If
                    '=====================EKSPORT =======================
                    '=======================PDF
                    If Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True Then
                        ' Gross and net marks each receive 1 and the current row index; each is
                        ' drawn independently of the other when its own button is checked.
                        RysujZnacznikiBrutto(1, StripDrawer.SignatureRowIndex)
                    End If
                    If Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True Then
                        RysujZnacznikiNetto(1, StripDrawer.SignatureRowIndex)
                    End If

                    If Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = True Then
                        RysujZnacznikiWycinki(StripDrawer.SignatureRowIndex)
                    End If


                    If Form_Opcje.SB_PaskiDensytometryczneNad.Value = True Then
                        If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True Then
                            If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = False Then
                                RysujBrodzikiDefiniowane()
                            End If
                            If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = True Then
                                RysujBrodzikiZewnetrzne()
                            End If
                        End If
                    End If

                    ' Glue and seal strips follow a table: for KlejonaAOA and KlejonaANA,
                    ' txtStrNiep rows get glue strips and txtStrParz rows get seal strips, keyed
                    ' by Val of the raw order number. KlejonaAOA with a txtStrNiepParz row gets
                    ' glue strips labelled with the first three characters of the suffixed title.
                    If Form_Glowna.ButtonX_ZnacznikiSygnaturaG.Checked = True Then
                        If Form_Glowna.BI_KlejonaAOA.Checked = True And szablon_nd = My.Resources.ResourceStrings.txtStrNiep Then
                            EdgeSignatureDrawer.PrintGlueStrips(Val(szablon_lp2))
                        End If
                        If Form_Glowna.BI_KlejonaANA.Checked = True And szablon_nd = My.Resources.ResourceStrings.txtStrNiep Then
                            EdgeSignatureDrawer.PrintGlueStrips(Val(szablon_lp2))
                        End If
                        If Form_Glowna.BI_KlejonaANA.Checked = True And szablon_nd = My.Resources.ResourceStrings.txtStrParz Then
                            EdgeSignatureDrawer.PrintSealStrips(Val(szablon_lp2))
                        End If
                        If Form_Glowna.BI_KlejonaAOA.Checked = True And szablon_nd = My.Resources.ResourceStrings.txtStrParz Then
                            EdgeSignatureDrawer.PrintSealStrips(Val(szablon_lp2))
                        End If
                        If Form_Glowna.BI_KlejonaAOA.Checked = True And szablon_nd = My.Resources.ResourceStrings.txtStrNiepParz Then
                            EdgeSignatureDrawer.PrintGlueStripsWithText(Val(szablon_lp2), Microsoft.VisualBasic.Left(szablon_f1, 3))
                        End If
                        ' For SzytoKlejona the strips are keyed by the signature number
                        ' szablon_sk. They are drawn only when szablon_lp1 equals txtStrNiep, or
                        ' txtStrNiep followed by txtNnawias. txtStrNiep rows get plain strips and
                        ' txtStrNiepParz rows get strips with the three-character label.
                        If Form_Glowna.BI_SzytoKlejona.Checked = True And (szablon_lp1 = My.Resources.ResourceStrings.txtStrNiep Or szablon_lp1 = My.Resources.ResourceStrings.txtStrNiep & My.Resources.ResourceStrings.txtNnawias) Then
                            If szablon_nd = My.Resources.ResourceStrings.txtStrNiep Then EdgeSignatureDrawer.PrintGlueStrips(szablon_sk)
                        End If
                        If Form_Glowna.BI_SzytoKlejona.Checked = True And (szablon_lp1 = My.Resources.ResourceStrings.txtStrNiep Or szablon_lp1 = My.Resources.ResourceStrings.txtStrNiep & My.Resources.ResourceStrings.txtNnawias) Then
                            If szablon_nd = My.Resources.ResourceStrings.txtStrNiepParz Then EdgeSignatureDrawer.PrintGlueStripsWithText(szablon_sk, Microsoft.VisualBasic.Left(szablon_f1, 3))
                        End If

                        ' SzytoKlejona4 draws glue strips for txtStrNiep rows and seal strips for
                        ' txtStrParz rows, under the same szablon_lp1 test without the txtNnawias
                        ' variant.
                        If Form_Glowna.BI_SzytoKlejona4.Checked = True And szablon_lp1 = My.Resources.ResourceStrings.txtStrNiep And szablon_nd = My.Resources.ResourceStrings.txtStrNiep Then
                            EdgeSignatureDrawer.PrintGlueStrips(szablon_sk)
                        End If
                        If Form_Glowna.BI_SzytoKlejona4.Checked = True And szablon_lp1 = My.Resources.ResourceStrings.txtStrNiep And szablon_nd = My.Resources.ResourceStrings.txtStrParz Then
                            EdgeSignatureDrawer.PrintSealStrips(szablon_sk)
                        End If
                    End If

                    ' Extra cut marks are drawn only when LayoutCalculator groups pages by 12.
                    If LayoutCalculator.GroupSize = 12 Then
                        RysujZnacznikiWycinki_na12(StripDrawer.SignatureRowIndex)
                    End If

                    ' Cross-fold marks are drawn for three of the bindings. Each call gets the
                    ' paper type and the raw product name, not the suffixed title built earlier.
                    If Form_Glowna.ButtonX_ZnacznikiFalcowanie.Checked = True Then
                        If Form_Glowna.BI_KlejonaAOA.Checked = True Then RysujZnacznikiLamaniaKrzyzowego(szablon_nd, Form_Glowna.DataGridView_Skladka_M.Item(Nazwa_produktu_M, StripDrawer.SignatureRowIndex).Value)
                        If Form_Glowna.BI_SzytoKlejona.Checked = True Then RysujZnacznikiLamaniaKrzyzowego(szablon_nd, Form_Glowna.DataGridView_Skladka_M.Item(Nazwa_produktu_M, StripDrawer.SignatureRowIndex).Value)
                        If Form_Glowna.BI_ZeszytowaAWA.Checked = True Then RysujZnacznikiLamaniaKrzyzowego(szablon_nd, Form_Glowna.DataGridView_Skladka_M.Item(Nazwa_produktu_M, StripDrawer.SignatureRowIndex).Value)
                    End If

                    ' On-top counterpart of the earlier mockup block. Drawn this late, the mockup
                    ' covers the marks added before it.
                    If Form_Opcje.SB_UmiescMakiety.Value = True Then
                        If Form_Glowna.RB_TrybOffsetowy.Value = True Then
                            If Form_Glowna.sb_RozmiarMakiety.Checked = True And Form_Glowna.sb_RozmiarMakiety.Enabled = True Then
                                If Form_Glowna.RB_MakietaNajwyzej.Value = True Then RysujMakiete(Microsoft.VisualBasic.Right(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value, 1))
                            End If
                        End If

                        If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                            If Form_Glowna.SB_DodajMakieteCyfra.Value = True And Form_Glowna.SB_DodajMakieteCyfra.Enabled = True Then
                                If Form_Glowna.RB_MakietaCyfraNajwyzej.Value = True Then RysujMakiete_cyfra(Microsoft.VisualBasic.Right(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value, 1))
                            End If
                        End If
                    End If

                    ' Side and universal marks receive the first character of the paper-type text,
                    ' whereas the mockups receive the last character.
                    RysujZnacznikiMarkiBocznej(Microsoft.VisualBasic.Left(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value, 1))
                    RysujZnacznikiUniwersalne(Microsoft.VisualBasic.Left(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value, 1))
                    RysujPasekPoziomy(ImpositionState.SourcePage)
                    '============================TERAZ PRZYCINAMY STRONE
                    'ustawimy biale przyciecie na ustalony rozmiar.
                    Dim Rr As PageDimensions
                    ' Rr keeps the Edge and Body of the page as built. Both the trim-box branch
                    ' and the perfector branch use them for a new ExtendedPageDimensions.
                    Rr = ImpositionState.SourcePage.Dimensions
                    SettingsExporter.Wczytaj_Marginesy_Draw()
                    If Form_Glowna.SB_DodajTrimBox.Value = True Then
                        ' Pr_Nieparzysta is the horizontal shift folded into the trim box. In
                        ' digital mode, pass 1 takes DI_X_Nieparzysta for txtStrNiep and
                        ' txtStrNiepParz rows and DI_X_Parzysta for txtStrParz rows, and pass 2
                        ' always takes DI_X_Parzysta. In offset mode it is 0.
                        Dim Pr_Nieparzysta As Single
                        Pr_Nieparzysta = 0

                        If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                            If aktualna = 1 Then
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrNiep Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrNiepParz Then
                                    Pr_Nieparzysta = Form_Glowna.DI_X_Nieparzysta.Value
                                End If
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrParz Then
                                    Pr_Nieparzysta = Form_Glowna.DI_X_Parzysta.Value
                                End If
                            End If
                            If aktualna = 2 Then
                                Pr_Nieparzysta = Form_Glowna.DI_X_Parzysta.Value
                            End If
                        Else
                            Pr_Nieparzysta = 0
                        End If

                        Dim PageDimension_temp As ExtendedPageDimensions = New ExtendedPageDimensions(Rr.Edge, Rr.Body)
                        PageDimension_temp.TopMargin = 0
                        PageDimension_temp.BottomMargin = 0
                        PageDimension_temp.LeftMargin = 0
                        PageDimension_temp.RightMargin = 0
                        With PageDimension_temp
                            ' The trim box is the page minus the margin, crop offset and outer
                            ' NineCellOffsetsA and StripOffsets entries on each side, all scaled
                            ' by UnitScale. Example with scale 1: JW 600, left 10, right 5,
                            ' CropOffsetLeft 3 and zero cell offsets give a width of 600 - 13 - 8
                            ' = 579.
                            .TrimBox.Width = JW - ((My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + ImpositionState.NineCellOffsetsA(1)) * SettingsExporter.UnitScale) - ((My.Settings.MarginesPrawy + ImpositionState.CropOffsetLeft + ImpositionState.NineCellOffsetsA(LayoutCalculator.CurrentMode)) * SettingsExporter.UnitScale)
                            .TrimBox.Height = JH - ((My.Settings.MarginesDolny + ImpositionState.ComputedBaseOffset + ImpositionState.StripOffsets((LayoutCalculator.ColumnCount * 2))) * SettingsExporter.UnitScale) - ((My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + ImpositionState.StripOffsets(1)) * SettingsExporter.UnitScale)

                            .TrimBox.Top = ((My.Settings.MarginesDolny + ImpositionState.ComputedBaseOffset + ImpositionState.StripOffsets((LayoutCalculator.ColumnCount * 2))) * SettingsExporter.UnitScale)
                            .TrimBox.Bottom = JH - ((My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + ImpositionState.StripOffsets(1)) * SettingsExporter.UnitScale)
                            .TrimBox.Left = ((My.Settings.MarginesPrawy + ImpositionState.CropOffsetLeft + ImpositionState.NineCellOffsetsA(1)) * SettingsExporter.UnitScale)
                            ' The right edge adds back twice Pr_Nieparzysta before scaling.
                            ' Example with scale 1: JW 600, left 10, CropOffsetLeft 3, cell offset
                            ' 0 and Pr 2 give Right = 600 - (10 + 3 + 0 - 4) = 591, while Left = 5
                            ' + 3 + 0 = 8.
                            .TrimBox.Right = JW - ((My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + ImpositionState.NineCellOffsetsA(LayoutCalculator.CurrentMode * 2) - Pr_Nieparzysta - Pr_Nieparzysta) * SettingsExporter.UnitScale)
                        End With
                        ' Replacing Dimensions keeps the page content and sets the new boxes that
                        ' the PDF is written with.
                        ImpositionState.SourcePage.Dimensions = PageDimension_temp
                    End If

                    ' With the perfector option on, txtStrParz rows and every second pass are
                    ' turned 180 degrees. The page is written to a temporary PDF and brought back
                    ' as an imported page.
                    If Form_Glowna.SB_Perfector.Value = True Then
                        If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrParz Or aktualna = 2 Then
                            Dim NAtemp As New Document()
                            NAtemp.Pages.Add(ImpositionState.SourcePage)
                            ' The temp name is built from three Rnd values under BasePath, and the
                            ' loop draws new values until no file of that name exists on disk.
                            Dim NazwaStronyOK As String = SettingsExporter.BasePath & "\temp_" & Rnd(10) & Rnd(10) & Rnd(10) & "_strona_ok.pdf"
                            'Sprawdz czy plik istnieje jeśli tak wygeneruj nową nazwę.
                            Do While File.Exists(NazwaStronyOK)
                                NazwaStronyOK = SettingsExporter.BasePath & "\temp_" & Rnd(10) & Rnd(10) & Rnd(10) & "_strona_ok.pdf"
                            Loop
                            ' The page is drawn to disk and page 1 is reopened so it can be placed
                            ' as an imported area. The crop and trim boxes read below come from
                            ' SettingsExporter.CurrentPage after TryMeasureFilePage has run on the
                            ' same file.
                            NAtemp.Draw(NazwaStronyOK)
                            Dim DocumentNAtemp As PdfDocument = New PdfDocument(NazwaStronyOK)
                            Dim ImportedPage As PdfPage
                            ImportedPage = DocumentNAtemp.GetPage(1)
                            SettingsExporter.TryMeasureFilePage(NazwaStronyOK, 1, True)
                            Dim PageDimension_temp As ExtendedPageDimensions = New ExtendedPageDimensions(Rr.Edge, Rr.Body)
                            PageDimension_temp.TopMargin = 0
                            PageDimension_temp.BottomMargin = 0
                            PageDimension_temp.LeftMargin = 0
                            PageDimension_temp.RightMargin = 0

                            Dim importedArea As ImportedPageArea
                            With PageDimension_temp
                                .CropBox.Width = SettingsExporter.CurrentPage.CropBox.Width
                                .CropBox.Height = SettingsExporter.CurrentPage.CropBox.Height
                                ' Boxes are mirrored for the half turn: the new offset is the body
                                ' size minus the old offset minus the box size. Example: body
                                ' height 800, crop top 30 and crop height 700 give a new top of 70
                                ' and a bottom of 770.
                                .CropBox.Top = .Body.Height - (SettingsExporter.CurrentPage.CropBox.Top) - SettingsExporter.CurrentPage.CropBox.Height
                                .CropBox.Bottom = .CropBox.Top + SettingsExporter.CurrentPage.CropBox.Height
                                .CropBox.Left = .Body.Width - (SettingsExporter.CurrentPage.CropBox.Left) - SettingsExporter.CurrentPage.CropBox.Width
                                .CropBox.Right = .CropBox.Left + SettingsExporter.CurrentPage.CropBox.Width

                                .TrimBox.Width = SettingsExporter.CurrentPage.TrimBox.Width
                                .TrimBox.Height = SettingsExporter.CurrentPage.TrimBox.Height
                                .TrimBox.Top = .Body.Height - (SettingsExporter.CurrentPage.TrimBox.Top) - SettingsExporter.CurrentPage.TrimBox.Height
                                .TrimBox.Bottom = .TrimBox.Top + SettingsExporter.CurrentPage.TrimBox.Height
                                .TrimBox.Left = .Body.Width - (SettingsExporter.CurrentPage.TrimBox.Left) - SettingsExporter.CurrentPage.TrimBox.Width
                                .TrimBox.Right = .TrimBox.Left + SettingsExporter.CurrentPage.TrimBox.Width

                                ' Angle 180 turns the area about its placement point, so X and Y
                                ' are set to its width and height to bring the turned content back
                                ' onto the page.
                                importedArea = New ImportedPageArea(ImportedPage, 0, 0, 1)
                                importedArea.Angle = 180
                                importedArea.X = importedArea.Width
                                importedArea.Y = importedArea.Height

                                ' A new page the size of the imported area replaces SourcePage.
                                ' From here on, the earlier page exists only in the temp file.
                                ImpositionState.SourcePage = New Page(importedArea.Width, importedArea.Height, 0)
                                ImpositionState.SourcePage.Dimensions = PageDimension_temp
                                ImpositionState.SourcePage.Elements.Add(importedArea)
                            End With
                        End If
                    End If
                    ' The page is saved as its own document when a JPG preview is wanted, when
                    ' RecentCount is 1, or when IsLandscape is set.
                    Dim Oczyscic_flage As Boolean = False
                    If Form_Glowna.ChB_GenerujPrevJpg.Value = True Then Oczyscic_flage = True
                    If SettingsExporter.RecentCount = 1 Then Oczyscic_flage = True
                    If SettingsExporter.IsLandscape Then Oczyscic_flage = True
                    If Oczyscic_flage = True Then
                        If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)
                        MyDocumentMergeStrona.Pages.Add(ImpositionState.SourcePage)
                        ' When SaveDocument returns False the form is closed and the method ends,
                        ' so no later pass or row is built.
                        If SettingsExporter.SaveDocument(MyDocumentMergeStrona, ImpositionState.OutputDirectory, Form_Glowna.ChB_Optymalizacja.Value) = False Then Me.Close() : Exit Sub
                    End If
                    ' In collated mode with more than one recent item, the page is appended to
                    ' MyDocumentMerge. That document is not saved in this method.
                    If SettingsExporter.IsCollated = True And SettingsExporter.RecentCount > 1 Then
                        If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)
                        MyDocumentMerge.Pages.Add(ImpositionState.SourcePage)
                    End If
                    ' The preview is generated after the single-page save, using the output
                    ' directory and the folder taken from LastErrorCode.
                    If Form_Glowna.ChB_GenerujPrevJpg.Value = True And Form_Glowna.ChB_GenerujPrevJpg.Enabled = True Then
                        GenerujPreviewJPG(ImpositionState.OutputDirectory, szablon_ndx)
                    End If
                    ' Duplex: an odd row starts a new two-sided document, and the following even
                    ' row completes it and writes it under TemplateName. An even row whose odd row
                    ' was not processed right before it starts a document of its own. A combined
                    ' row does the same over its two passes when the add-even option is on;
                    ' otherwise it is written alone as a one-page document.
                    If SettingsExporter.IsDuplexPrint = True And SettingsExporter.RecentCount > 1 Then
                        ' Example: row 4 txtStrNiep and row 5 txtStrParz. Row 4 creates
                        ' MyDocumentMergeArkusz, sets wiersz_parzysty to 5 and adds its page. Row
                        ' 5 matches, adds its page to the same document, and saves it.
                        If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) <> My.Resources.ResourceStrings.txtStrNiepParz Then
                            If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrNiep Then
                                MyDocumentMergeArkusz = New MergeDocument
                                wiersz_parzysty = StripDrawer.SignatureRowIndex + 1
                            End If
                            If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrNiep Then
                                If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)
                                MyDocumentMergeArkusz.Pages.Add(ImpositionState.SourcePage)
                            End If
                            If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrParz Then
                                ' Reuse depends only on index equality with the value the last
                                ' txtStrNiep row set, so a txtStrParz row that does not directly
                                ' follow one gets a fresh document.
                                If wiersz_parzysty <> StripDrawer.SignatureRowIndex Then MyDocumentMergeArkusz = New MergeDocument
                                If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)
                                MyDocumentMergeArkusz.Pages.Add(ImpositionState.SourcePage)
                            End If
                            If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrParz Then
                                ' After a successful duplex save, ImpositionState.ProductCode is
                                ' set to the name the document was saved under.
                                If SettingsExporter.SaveDocument(MyDocumentMergeArkusz, ImpositionState.TemplateName, Form_Glowna.ChB_Optymalizacja.Value) = False Then Me.Close() : Exit Sub
                                ImpositionState.ProductCode = ImpositionState.TemplateName
                            End If
                        End If

                        ' With add-even on, a txtStrNiepParz row opens the document on pass 1 and
                        ' saves it under TemplateName after adding the pass 2 page.
                        If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrNiepParz And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = True Then
                            If aktualna = 1 Then
                                MyDocumentMergeArkusz = New MergeDocument
                            End If
                            If aktualna = 1 Then
                                If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)
                                MyDocumentMergeArkusz.Pages.Add(ImpositionState.SourcePage)
                            End If
                            If aktualna = 2 Then
                                If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)
                                MyDocumentMergeArkusz.Pages.Add(ImpositionState.SourcePage)
                            End If
                            If aktualna = 2 Then
                                If SettingsExporter.SaveDocument(MyDocumentMergeArkusz, ImpositionState.TemplateName, Form_Glowna.ChB_Optymalizacja.Value) = False Then Me.Close() : Exit Sub
                                ImpositionState.ProductCode = ImpositionState.TemplateName
                            End If
                        End If

                        ' With add-even off, a txtStrNiepParz row has one pass and goes into a
                        ' one-page document saved to OutputDirectory rather than TemplateName.
                        If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = My.Resources.ResourceStrings.txtStrNiepParz And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = False Then
                            MyDocumentMergeArkusz = New MergeDocument
                            If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)
                            MyDocumentMergeArkusz.Pages.Add(ImpositionState.SourcePage)
                            If SettingsExporter.SaveDocument(MyDocumentMergeArkusz, ImpositionState.OutputDirectory, Form_Glowna.ChB_Optymalizacja.Value) = False Then Me.Close() : Exit Sub
                        End If
                    End If
                Next 'strona parzysta lub nieparzysta
            End If
        Next
    End Sub
#End Region

End Class

End Namespace
