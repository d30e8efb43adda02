' Builds the imposed press sheets for the rows of the signature grid DataGridView_Skladka_M and
' writes them to PDF with DynamicPDF. GenerujSkladke_MultiMakieta walks the grid rows in order.
' Each row whose marker column holds txtTak or txtNie gets one pass, or two passes for an "S" row
' in digital mode with the add-even option. Each pass sizes a fresh Page and draws onto it the
' mock-up, imposition, marks and signatures. It can then set a trim box and, with perfecting on,
' turn the page 180 degrees, before adding it to the per-page, collated and per-signature
' documents. Margins in My.Settings carry over from one row to the next, and static members of
' ImpositionState, SettingsExporter and LayoutCalculator are set here before the drawing routines
' are called. A set IsOutputFileLocked flag or a failed save closes the form and ends the run, and
' a set IsRotated flag ends it without closing the form.
Imports System.IO
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Merger
Imports Imposition
Imports SettingsExport
Imports App.Geometry
Imports PrintLayout
Imports SignatureDrawing

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    Public Sub GenerujSkladke_MultiMakieta()

        ' These run-wide switches are set once before the loop. ApplyPaperMargins runs before the
        ' margins are copied below, so the copy holds whatever values it leaves in My.Settings.
        LayoutCalculator.ForceSecondaryGrid = True
        ImpositionState.IsSplitPages = False
        ImpositionState.ApplyPaperMargins()

        ' Copy of the four margins taken at the start of the run. The offset-mode blocks reset
        ' left and right from this copy before adding the plate shift, so the shift is applied
        ' once per pass and does not pile up over rows: left 10, right 10 and a shift of 3 give 13
        ' and 7 on every row, never 16 and 4.
        Dim temp_MarginesLewy As Single = My.Settings.MarginesLewy
        Dim temp_MarginesPrawy As Single = My.Settings.MarginesPrawy
        Dim temp_MarginesGorny As Single = My.Settings.MarginesGorny
        Dim temp_MarginesDolny As Single = My.Settings.MarginesDolny

        ' Cleared here so that the check after imposition reacts only to a value set after this
        ' method started.
        ImpositionState.IsRotated = False

        ' The layout is rebuilt only for the AWA, ANA and 4Powielone bindings. Other bindings use
        ' whatever layout LayoutCalculator already holds.
        If Form_Glowna.BI_ZeszytowaAWA.Checked Or Form_Glowna.BI_ZeszytowaANA.Checked Or Form_Glowna.BI_4Powielone.Checked Then
            LayoutCalculator.BuildLayout()
        End If

        ' ReDim without Preserve clears both tables and gives them bounds 0..CurrentMode by
        ' 0..ColumnCount. With CurrentMode 3 and ColumnCount 2, each table holds 4 x 3 = 12 cells.
        ReDim LayoutCalculator.HalfLayoutA(LayoutCalculator.CurrentMode, LayoutCalculator.ColumnCount)
        ReDim LayoutCalculator.ContributionTable(LayoutCalculator.CurrentMode, LayoutCalculator.ColumnCount)

        ' With decorations on, every row uses a single pass. The per-row calculation inside the
        ' loop resets the count and applies the same rule again.
        If SettingsExporter.DecorationsEnabled Then _duplexPassCount = 1

        Dim licznik As Integer = 0
        Dim licznikStron As Integer = 0
        ' The even row that may complete the duplex document of the odd row processed last.
        Dim wiersz_parzysty As Integer = -1

        licznik = 0
        ' The loop covers rows 0 to RowCount - 1. An empty grid gives an upper bound of -1, so no
        ' row is processed and no file is written.
        licznikStron = Form_Glowna.DataGridView_Skladka_M.RowCount - 1

        ' _signatureRowIndex is declared outside this method, so the current row index is held
        ' beyond the loop variable's scope while the rows are processed.
        For _signatureRowIndex = licznik To licznikStron

            ' Marks the first cell of the current row as selected in the grid as the loop reaches
            ' it.
            Form_Glowna.DataGridView_Skladka_M.Item(0, _signatureRowIndex).Selected = True

            'zatrzymanie biegu podczas naciśnięcia przycisku:
            If ImpositionState.IsOutputFileLocked = True Then
                ' The flag is checked once per row, before any pass. A row that has already
                ' started finishes all its passes before the flag is seen.
                Me.Close()
                Exit Sub
            End If

            ' Only rows whose marker column, found through a StringTable lookup, holds exactly
            ' txtTak or txtNie are built. Any other value skips the row with no page and no
            ' progress step.
            If Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(101676), _signatureRowIndex).Value = My.Resources.ResourceStrings.txtTak Or Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(101676), _signatureRowIndex).Value = My.Resources.ResourceStrings.txtNie Then

                ' Strona_wylaczona is read from the row at StripDrawer.SignatureRowIndex, not from
                ' _signatureRowIndex.
                If Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(101676), StripDrawer.SignatureRowIndex).Value = My.Resources.ResourceStrings.txtTak Then
                    ' Set only by an exact match with txtTak. Any other value, txtNie included,
                    ' clears it.
                    Strona_wylaczona = True
                Else
                    Strona_wylaczona = False
                End If

                ' An S row in digital mode, with ChB_Cyfra_DodajParzysta enabled and checked, gets
                ' 2 passes that each produce their own page. Every other case gets 1 pass. For
                ' example, rows N, S and P under those settings give 1 + 2 + 1 = 4 pages.
                _duplexPassCount = 0

                aktualna = 1

                If Form_Glowna.ChB_Cyfra_DodajParzysta.Enabled And Form_Glowna.ChB_Cyfra_DodajParzysta.Value And Form_Glowna.RB_TrybOffsetowy.Value = False Then
                    ' CStr turns a Nothing cell into an empty string, which simply counts as "not
                    ' S" and gives a single pass.
                    If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "S" Then
                        _duplexPassCount = 2
                    Else
                        _duplexPassCount = 1
                    End If
                Else
                    _duplexPassCount = 1
                End If

                ' Decorations force one pass even for an S row that qualified for two above.
                If SettingsExporter.DecorationsEnabled Then _duplexPassCount = 1

                ' aktualna selects the side being built: 1 for the normal or first side, 2 for the
                ' repeated second side. The size, margin, axis, trim-box and output blocks below
                ' branch on it.
                For aktualna = 1 To _duplexPassCount

                    ' Each pass advances the bar twice, here and again after imposition, so a run
                    ' of 4 passes moves it by 8. The label shows CInt of the percentage, which
                    ' rounds half to even: 1 of 8 is 12.5% and displays as 12.
                    ProgressBarX2.Value = ProgressBarX2.Value + 1
                    ProgressBarX2.Text = My.Resources.ResourceStrings.txtPlik & "  " & ProgressBarX2.Value & "/" & ProgressBarX2.Maximum & vbCr & My.Resources.ResourceStrings.txtESC & StringTable.StringTable.LookupString(39978)
                    LabelX1.Text = CInt(ProgressBarX2.Value / ProgressBarX2.Maximum * 100) & "%"

                    'kod wykonujący się dla "normalnych" arkuszy (lub także dla tej pierwszej połówki strony) [aktualna = 1]
                    If aktualna = 1 Then

                        ' Offset mode takes the page size directly from Final_HPZ and Final_VPZ.
                        ' PaddingTop is used as the page width and PaddingLeft as the page height
                        ' when the Page is created below.
                        If Form_Glowna.RB_TrybOffsetowy.Value Then
                            'tryb Offsetowy:
                            SettingsExporter.PaddingTop = Form_Glowna.Final_HPZ
                            SettingsExporter.PaddingLeft = Form_Glowna.Final_VPZ

                            ' When any of sb_RozmiarPlyty, sb_RozmiarPapieru,
                            ' sb_RozmiarPapieruChwyt or sb_RozmiarMakiety is checked, the side
                            ' margins are reset from the copy and shifted by nud_PNP for N and S
                            ' rows or by nud_PP for P rows. The shift is added on the left and
                            ' taken off the right, so the total stays the same: 10 and 10 with a
                            ' shift of 2 become 12 and 8.
                            If Form_Glowna.sb_RozmiarPlyty.Checked Or Form_Glowna.sb_RozmiarPapieru.Checked Or Form_Glowna.sb_RozmiarPapieruChwyt.Checked Or Form_Glowna.sb_RozmiarMakiety.Checked Then
                                'przywrócenie wartości marginesów:
                                My.Settings.MarginesLewy = temp_MarginesLewy
                                My.Settings.MarginesPrawy = temp_MarginesPrawy

                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "N" Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "S" Then
                                    My.Settings.MarginesLewy = My.Settings.MarginesLewy + Form_PrzesuniecieLP_na_plycie.nud_PNP.Value
                                    My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - Form_PrzesuniecieLP_na_plycie.nud_PNP.Value
                                End If

                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "P" Then
                                    My.Settings.MarginesLewy = My.Settings.MarginesLewy + Form_PrzesuniecieLP_na_plycie.nud_PP.Value
                                    My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - Form_PrzesuniecieLP_na_plycie.nud_PP.Value
                                End If

                            End If

                            ' The same reset and shift, applied when sb_PoleZadruku is checked
                            ' with its ZMB switch on. Each of these blocks starts again from the
                            ' copy, so when several conditions hold the shift is still applied
                            ' only once.
                            If Form_Glowna.sb_PoleZadruku.Checked And Form_Glowna.sb_PoleZadruku_ZMB.Value Then
                                'przywrócenie wartości marginesów:
                                My.Settings.MarginesLewy = temp_MarginesLewy
                                My.Settings.MarginesPrawy = temp_MarginesPrawy
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "N" Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "S" Then
                                    My.Settings.MarginesLewy = My.Settings.MarginesLewy + Form_PrzesuniecieLP_na_plycie.nud_PNP.Value
                                    My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - Form_PrzesuniecieLP_na_plycie.nud_PNP.Value
                                End If
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "P" Then
                                    My.Settings.MarginesLewy = My.Settings.MarginesLewy + Form_PrzesuniecieLP_na_plycie.nud_PP.Value
                                    My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - Form_PrzesuniecieLP_na_plycie.nud_PP.Value
                                End If
                            End If

                            ' Third copy of the reset and shift, for sb_PoleZadrukuChwyt with its
                            ' ZMB switch on. A change to the shift rule has to be made in all
                            ' three blocks and in the pass-2 copies further down.
                            If Form_Glowna.sb_PoleZadrukuChwyt.Checked And Form_Glowna.sb_PoleZadrukuChwyt_ZMB.Value Then
                                'przywrócenie wartości marginesów:
                                My.Settings.MarginesLewy = temp_MarginesLewy
                                My.Settings.MarginesPrawy = temp_MarginesPrawy
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "N" Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "S" Then
                                    My.Settings.MarginesLewy = My.Settings.MarginesLewy + Form_PrzesuniecieLP_na_plycie.nud_PNP.Value
                                    My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - Form_PrzesuniecieLP_na_plycie.nud_PNP.Value
                                End If
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "P" Then
                                    My.Settings.MarginesLewy = My.Settings.MarginesLewy + Form_PrzesuniecieLP_na_plycie.nud_PP.Value
                                    My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - Form_PrzesuniecieLP_na_plycie.nud_PP.Value
                                End If
                            End If

                        End If

                        If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                            'tryb Cyfrowy:
                            If Form_Glowna.SB_PZ_CyfraPapier.Value = False Then
                                ' Without SB_PZ_CyfraPapier, the width is PaperWidthAdjust plus
                                ' both side margins and the height is PaperHeightAdjust plus top
                                ' and bottom. The margins used are the ones currently in
                                ' My.Settings, which an earlier row may have overwritten. Example:
                                ' 210 with side margins of 5 and 5 gives 220.
                                SettingsExporter.PaddingTop = ImpositionState.PaperWidthAdjust + My.Settings.MarginesPrawy + My.Settings.MarginesLewy
                                SettingsExporter.PaddingLeft = ImpositionState.PaperHeightAdjust + My.Settings.MarginesDolny + My.Settings.MarginesGorny
                            End If
                            ' With SB_PZ_CyfraPapier on, each dimension comes from the Cyfra panel
                            ' when its value is above 0, and otherwise from the paper size alone.
                            ' No margins are added in either case, so a panel width of 320 gives
                            ' exactly 320.
                            If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                                'rozmiar strony ale zdefiniowane na panelu Cyfra:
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

                            ' These margins also come from the row at StripDrawer.SignatureRowIndex. The
                            ' page size is already fixed above, so here they only reach the trim
                            ' box and the marks drawn later. They are written into My.Settings
                            ' without being restored, and the next row and pass start from them.
                            If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = "N" Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = "S" Then
                                ' Applies only with SB_PZ_CyfraPapier on. An N or S row takes the
                                ' odd-side offsets for each axis whose Cyfra dimension is set, and
                                ' zero for an axis left at 0. A panel width of 0 therefore removes
                                ' the side insets from the trim box.
                                If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then

                                    'tryb  niesklejony cyfrowy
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

                            ' P rows take the even-side offsets by the same rule, again per axis,
                            ' with zero for any axis whose Cyfra dimension is 0.
                            If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = "P" Then
                                If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then

                                    'tryb  niesklejony cyfrowy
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

                    'kod wykonujący się dla powielonych stron (lub także dla tej drugiej połówki strony) [aktualna = 2]
                    If aktualna = 2 Then

                        ' Pass 2 repeats the pass-1 size and margin settings line for line. The
                        ' margin choice still follows the row type, so an S row gets the odd-side
                        ' offsets here as well. Only the axis lines, the trim-box shift and the
                        ' output step further down differ by pass.
                        If Form_Glowna.RB_TrybOffsetowy.Value Then
                            'tryb Offsetowy:
                            SettingsExporter.PaddingTop = Form_Glowna.Final_HPZ
                            SettingsExporter.PaddingLeft = Form_Glowna.Final_VPZ

                            If Form_Glowna.sb_RozmiarPlyty.Checked Or Form_Glowna.sb_RozmiarPapieru.Checked Or Form_Glowna.sb_RozmiarPapieruChwyt.Checked Or Form_Glowna.sb_RozmiarMakiety.Checked Then
                                'przywrócenie wartości marginesów:
                                My.Settings.MarginesLewy = temp_MarginesLewy
                                My.Settings.MarginesPrawy = temp_MarginesPrawy

                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "N" Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "S" Then
                                    My.Settings.MarginesLewy = My.Settings.MarginesLewy + Form_PrzesuniecieLP_na_plycie.nud_PNP.Value
                                    My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - Form_PrzesuniecieLP_na_plycie.nud_PNP.Value
                                End If

                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "P" Then
                                    My.Settings.MarginesLewy = My.Settings.MarginesLewy + Form_PrzesuniecieLP_na_plycie.nud_PP.Value
                                    My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - Form_PrzesuniecieLP_na_plycie.nud_PP.Value
                                End If

                            End If

                            If Form_Glowna.sb_PoleZadruku.Checked And Form_Glowna.sb_PoleZadruku_ZMB.Value Then
                                'przywrócenie wartości marginesów:
                                My.Settings.MarginesLewy = temp_MarginesLewy
                                My.Settings.MarginesPrawy = temp_MarginesPrawy
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "N" Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "S" Then
                                    My.Settings.MarginesLewy = My.Settings.MarginesLewy + Form_PrzesuniecieLP_na_plycie.nud_PNP.Value
                                    My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - Form_PrzesuniecieLP_na_plycie.nud_PNP.Value
                                End If
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "P" Then
                                    My.Settings.MarginesLewy = My.Settings.MarginesLewy + Form_PrzesuniecieLP_na_plycie.nud_PP.Value
                                    My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - Form_PrzesuniecieLP_na_plycie.nud_PP.Value
                                End If
                            End If

                            If Form_Glowna.sb_PoleZadrukuChwyt.Checked And Form_Glowna.sb_PoleZadrukuChwyt_ZMB.Value Then
                                'przywrócenie wartości marginesów:
                                My.Settings.MarginesLewy = temp_MarginesLewy
                                My.Settings.MarginesPrawy = temp_MarginesPrawy
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "N" Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "S" Then
                                    My.Settings.MarginesLewy = My.Settings.MarginesLewy + Form_PrzesuniecieLP_na_plycie.nud_PNP.Value
                                    My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - Form_PrzesuniecieLP_na_plycie.nud_PNP.Value
                                End If
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "P" Then
                                    My.Settings.MarginesLewy = My.Settings.MarginesLewy + Form_PrzesuniecieLP_na_plycie.nud_PP.Value
                                    My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - Form_PrzesuniecieLP_na_plycie.nud_PP.Value
                                End If
                            End If

                        End If

                        If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                            'tryb Cyfrowy:

                            If Form_Glowna.SB_PZ_CyfraPapier.Value = False Then
                                SettingsExporter.PaddingTop = ImpositionState.PaperWidthAdjust + My.Settings.MarginesPrawy + My.Settings.MarginesLewy
                                SettingsExporter.PaddingLeft = ImpositionState.PaperHeightAdjust + My.Settings.MarginesDolny + My.Settings.MarginesGorny
                            End If
                            If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                                'rozmiar strony ale zdefiniowane na panelu Cyfra:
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

                            If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = "N" Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = "S" Then
                                If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                                    'tryb  niesklejony cyfrowy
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

                            If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, StripDrawer.SignatureRowIndex).Value) = "P" Then
                                If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                                    'tryb  niesklejony cyfrowy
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


                    ' Page size converted with UnitScale into the units the DynamicPDF Page takes.
                    ' A width of 220 with a UnitScale of 2 gives 440.
                    Dim _Szerokosc_ZadrukuNetto As Single = SettingsExporter.PaddingTop * SettingsExporter.UnitScale
                    Dim _Wysokosc_ZadrukuNetto As Single = SettingsExporter.PaddingLeft * SettingsExporter.UnitScale

                    ' CStr(CInt(Val(...))) normalises a grid number. "007" becomes "7", a leading
                    ' numeric part is kept ("12a" gives "12"), text with no leading digits gives
                    ' "0", and a value beyond the Integer range throws.
                    Dim _IloscStronSlad As String = CStr(CInt(Val(Form_Glowna.DataGridView_Skladka_M.Item(NUMER_ZESZYTU, _signatureRowIndex).Value)))
                    Dim _NrGrupy As String = CStr(CInt(Val(Form_Glowna.DataGridView_Skladka_M.Item(NUMER_KOLEJNOSCI_STRONY, _signatureRowIndex).Value)))
                    Dim _TypStrony As String = Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value
                    ' _TypSkladki keeps the raw NUMER_KOLEJNOSCI_STRONY text, unlike _NrGrupy,
                    ' because it also seeds the file prefix and the edge-signature numbers below.
                    Dim _TypSkladki As String = Form_Glowna.DataGridView_Skladka_M.Item(NUMER_KOLEJNOSCI_STRONY, _signatureRowIndex).Value
                    Dim _NazwaArkusza As String = Form_Glowna.DataGridView_Skladka_M.Item(Nazwa_produktu_M, _signatureRowIndex).Value
                    ' Each checked binding appends its own resource label to the sheet name, and
                    ' the SzytoKlejona labels also carry GridStep or RowCount between looked-up
                    ' strings. The suffixes go after the product name, so the three-character
                    ' prefix used for edge signatures still comes from the product name whenever
                    ' that name is at least three characters long.
                    If Form_Glowna.BI_SzytoKlejona.Checked = True Then _NazwaArkusza = _NazwaArkusza & " " & My.Resources.ResourceStrings.txtSK & StringTable.StringTable.LookupString(39170) & SettingsExporter.GridStep & StringTable.StringTable.LookupString(39978)
                    If Form_Glowna.BI_KlejonaAOA.Checked = True Then _NazwaArkusza = _NazwaArkusza & " " & My.Resources.ResourceStrings.txtK_AOA & StringTable.StringTable.LookupString(39978)
                    If Form_Glowna.BI_ZeszytowaAWA.Checked = True Then _NazwaArkusza = _NazwaArkusza & " " & My.Resources.ResourceStrings.txtZ_AWA & StringTable.StringTable.LookupString(39978)
                    If Form_Glowna.BI_KlejonaANA.Checked = True Then _NazwaArkusza = _NazwaArkusza & " " & My.Resources.ResourceStrings.txtK_ANA & StringTable.StringTable.LookupString(39978)
                    If Form_Glowna.BI_ZeszytowaANA.Checked = True Then _NazwaArkusza = _NazwaArkusza & " " & My.Resources.ResourceStrings.txtZ_ANA & StringTable.StringTable.LookupString(39978)
                    If Form_Glowna.BI_StronyPowielone.Checked = True Then _NazwaArkusza = _NazwaArkusza & " " & My.Resources.ResourceStrings.txtK_SP & StringTable.StringTable.LookupString(39978)
                    If Form_Glowna.BI_4Powielone.Checked = True Then _NazwaArkusza = _NazwaArkusza & " " & My.Resources.ResourceStrings.txtZ_4P & StringTable.StringTable.LookupString(39978)
                    If Form_Glowna.BI_KartkiPowieloneK.Checked = True Then _NazwaArkusza = _NazwaArkusza & " " & My.Resources.ResourceStrings.txtK_KP & StringTable.StringTable.LookupString(39978)
                    If Form_Glowna.BI_SzytoKlejona4.Checked = True Then _NazwaArkusza = _NazwaArkusza & " " & My.Resources.ResourceStrings.txtSK4 & StringTable.StringTable.LookupString(39170) & SettingsExporter.RowCount & StringTable.StringTable.LookupString(39978)

                    'additional information, can also be empty
                    Dim _Plan_z_makieta As String = ""

                    'definicja koloru zapasowego używanego jako ramki
                    Dim Kolor_zapasowy_ramka As Color
                    Dim Kolor_zapasowy_punkt_krzyzyka As Color

                    ' For the SzytoKlejona bindings, the plan label is NUMER_ZESZYTU left-padded
                    ' with zeros to the length of the last row's number, then prefixed with the
                    ' upper-cased first letter of txtSkladka. A current value of 3 with a last
                    ' value of 12 gives "03". Lengths are measured on Val of the text, so a cell
                    ' already holding "03" counts as length 1 and becomes "003".
                    If Form_Glowna.BI_SzytoKlejona.Checked = True Or Form_Glowna.BI_SzytoKlejona4.Checked = True Then
                        _Plan_z_makieta = Form_Glowna.DataGridView_Skladka_M.Item(NUMER_ZESZYTU, _signatureRowIndex).Value
                        'uzupełnienie zerami do długości numeru z ostatniego wiersza
                        If Len(CStr(Val(_Plan_z_makieta))) < Len(CStr(Val(Form_Glowna.DataGridView_Skladka_M.Item(NUMER_ZESZYTU, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value))) Then

                            Dim k As Integer = 0
                            Dim temp_spacje As String = ""

                            For k = 1 To Len(CStr(Val(Form_Glowna.DataGridView_Skladka_M.Item(NUMER_ZESZYTU, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value))) - Len(CStr(Val(_Plan_z_makieta)))
                                temp_spacje = temp_spacje & "0"
                            Next
                            _Plan_z_makieta = temp_spacje & _Plan_z_makieta
                        End If
                        _Plan_z_makieta = Strings.Left(My.Resources.ResourceStrings.txtSkladka, 1).ToUpper & _Plan_z_makieta
                    Else
                        _Plan_z_makieta = ""
                    End If

                    'uzupełnienie zerami do długości numeru grupy z ostatniego wiersza
                    ImpositionState.OutputFilePrefix = _TypSkladki

                    ' The file prefix is padded the same way against the last row's
                    ' NUMER_KOLEJNOSCI_STRONY: a current value of 7 with a last value of 105 gives
                    ' "007". The padding relies on the last row holding the longest number; a
                    ' longer number in an earlier row keeps its own length.
                    If Len(CStr(Val(ImpositionState.OutputFilePrefix))) < Len(CStr(Val(Form_Glowna.DataGridView_Skladka_M.Item(NUMER_KOLEJNOSCI_STRONY, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value))) Then

                        Dim k As Integer = 0
                        Dim temp_spacje As String = ""

                        For k = 1 To Len(CStr(Val(Form_Glowna.DataGridView_Skladka_M.Item(NUMER_KOLEJNOSCI_STRONY, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value))) - Len(CStr(Val(ImpositionState.OutputFilePrefix)))
                            temp_spacje = temp_spacje & "0"
                        Next

                        ImpositionState.OutputFilePrefix = temp_spacje & ImpositionState.OutputFilePrefix

                    End If


                    ' Called after the padding so it receives the final prefix. It is also given
                    ' the pass number and the row type along with the name parts.
                    Okresl_nazwe_pliku_solo(_NazwaArkusza, _Plan_z_makieta, ImpositionState.OutputFilePrefix, 1, aktualna, _TypStrony)

                    'dodawanie strony
                    MyDocumentMergeStrona = New MergeDocument()

                    Dim _FolderPliku As String = IO.Path.GetDirectoryName(ImpositionState.LastErrorCode)

                    'wygenerowanie strony
                    ImpositionState.SourcePage = New Page(_Szerokosc_ZadrukuNetto, _Wysokosc_ZadrukuNetto, 0)

                    'definicja koloru zapasowego używanego jako ramki
                    Kolor_zapasowy_ramka = New CmykColor(0, 0, 0, 0)
                    '
                    'definicja koloru zapasowego używanego jako punkt krzyzyka
                    Kolor_zapasowy_punkt_krzyzyka = New CmykColor(0, 1, 1, 0.1)
                    '
                    'definicja koloru zapasowego używanego jako drugorzędne linie 
                    Kolor_zapasowy_ramka = New CmykColor(0, 0, 0.3, 0.3)

                    ' With decorations on, digital mode and the Cyfra paper size, a cross of
                    ' 0.5-wide lines is drawn through the page centre in the colour last assigned
                    ' to Kolor_zapasowy_ramka (CMYK 0, 0, 0.3, 0.3). A 600 by 800 page gets lines
                    ' at x = 300 and y = 400.
                    If SettingsExporter.DecorationsEnabled And Form_Glowna.SB_PZ_CyfraPapier.Value = True And Form_Glowna.RB_TrybOffsetowy.Value = False Then
                        'kod rysujący linię do cięcia na środku strony cyfrowej:
                        ImpositionState.SourcePage.Elements.Add(New Line(_Szerokosc_ZadrukuNetto / 2, 0, _Szerokosc_ZadrukuNetto / 2, _Wysokosc_ZadrukuNetto, 0.5, Kolor_zapasowy_ramka))
                        ImpositionState.SourcePage.Elements.Add(New Line(0, _Wysokosc_ZadrukuNetto / 2, _Szerokosc_ZadrukuNetto, _Wysokosc_ZadrukuNetto / 2, 0.5, Kolor_zapasowy_ramka))
                    End If

                    ' This row's data is loaded into LayoutCalculator and the edge offsets are
                    ' updated before any of the drawing below. This happens on every pass, even
                    ' when the imposition step is skipped.
                    LayoutCalculator.LoadContributionColumn(_signatureRowIndex)
                    LayoutCalculator.LoadGridColumn(_signatureRowIndex)
                    LayoutCalculator.UpdateEdgeOffsets()

                    'makieta rysowana jako najniższa warstwa
                    If Form_Opcje.SB_UmiescMakiety.Value = True Then

                        'tryb offsetowy:
                        If Form_Glowna.RB_TrybOffsetowy.Value = True Then
                            'jeżeli jest włączona możliwość rozmieszczania makiety oraz sprawdza czy jest zaznaczona opcja rozmieszczania makiet oraz makieta jest włączona
                            If Form_Glowna.sb_RozmiarMakiety.Checked And Form_Glowna.sb_RozmiarMakiety.Enabled Then
                                ' Drawn here, beneath everything else, only when
                                ' RB_MakietaNajwyzej is off. With that switch on, the mock-up is
                                ' drawn at the end of the pass instead, so each pass draws it at
                                ' most once. The argument is the last character of the row type.
                                If Form_Glowna.RB_MakietaNajwyzej.Value = False Then RysujMakiete(Strings.Right(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value, 1))
                            End If
                        End If

                        'tryb cyfrowy:
                        If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                            'jeżeli jest włączona możliwość rozmieszczania makiety oraz sprawdza czy jest zaznaczona opcja rozmieszczania makiet oraz makieta jest włączona
                            If Form_Glowna.SB_DodajMakieteCyfra.Value And Form_Glowna.SB_DodajMakieteCyfra.Enabled Then
                                ' Digital counterpart of the bottom-layer mock-up. It uses
                                ' SB_DodajMakieteCyfra and RB_MakietaCyfraNajwyzej in place of the
                                ' offset-mode switches.
                                If Form_Glowna.RB_MakietaCyfraNajwyzej.Value = False Then RysujMakiete_cyfra(Strings.Right(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value, 1))
                            End If
                        End If

                    End If

                    ' Page axes in digital mode with the Cyfra paper size. Solid lines in 25%
                    ' black are offset from the centre by the odd-side DI values for N rows and
                    ' for pass 1 of S rows, and by the even-side values for P rows and for pass 2
                    ' of S rows. With width 600, DI_X 5 and UnitScale 2, the vertical axis sits at
                    ' x = 310.
                    If Form_Glowna.RB_TrybOffsetowy.Value = False And Form_Glowna.SB_PZ_CyfraPapier.Value = True AndAlso Form_Glowna.sb_OsiePapieru.Value = True Then

                        Dim kolor_osi_strony_publikacji As CmykColor
                        kolor_osi_strony_publikacji = New CmykColor(0.0F, 0.0F, 0.0F, 0.25F)

                        'wydanie nieparzyste:
                        If _TypStrony = "N" Then
                            ImpositionState.SourcePage.Elements.Add(New Line(_Szerokosc_ZadrukuNetto / 2 + Form_Glowna.DI_X_Nieparzysta.Value * SettingsExporter.UnitScale, 0, _Szerokosc_ZadrukuNetto / 2 + Form_Glowna.DI_X_Nieparzysta.Value * SettingsExporter.UnitScale, _Wysokosc_ZadrukuNetto, 0.5, kolor_osi_strony_publikacji, LineStyle.Solid))
                            ImpositionState.SourcePage.Elements.Add(New Line(0, _Wysokosc_ZadrukuNetto / 2 + Form_Glowna.DI_Y_Nieparzysta.Value * SettingsExporter.UnitScale, _Szerokosc_ZadrukuNetto, _Wysokosc_ZadrukuNetto / 2 + Form_Glowna.DI_Y_Nieparzysta.Value * SettingsExporter.UnitScale, 0.5, kolor_osi_strony_publikacji, LineStyle.Solid))
                        End If
                        If _TypStrony = "S" And aktualna = 1 Then
                            ImpositionState.SourcePage.Elements.Add(New Line(_Szerokosc_ZadrukuNetto / 2 + Form_Glowna.DI_X_Nieparzysta.Value * SettingsExporter.UnitScale, 0, _Szerokosc_ZadrukuNetto / 2 + Form_Glowna.DI_X_Nieparzysta.Value * SettingsExporter.UnitScale, _Wysokosc_ZadrukuNetto, 0.5, kolor_osi_strony_publikacji, LineStyle.Solid))
                            ImpositionState.SourcePage.Elements.Add(New Line(0, _Wysokosc_ZadrukuNetto / 2 + Form_Glowna.DI_Y_Nieparzysta.Value * SettingsExporter.UnitScale, _Szerokosc_ZadrukuNetto, _Wysokosc_ZadrukuNetto / 2 + Form_Glowna.DI_Y_Nieparzysta.Value * SettingsExporter.UnitScale, 0.5, kolor_osi_strony_publikacji, LineStyle.Solid))
                        End If

                        'wydanie parzyste:
                        If _TypStrony = "P" Then
                            ImpositionState.SourcePage.Elements.Add(New Line(_Szerokosc_ZadrukuNetto / 2 + Form_Glowna.DI_X_Parzysta.Value * SettingsExporter.UnitScale, 0, _Szerokosc_ZadrukuNetto / 2 + Form_Glowna.DI_X_Parzysta.Value * SettingsExporter.UnitScale, _Wysokosc_ZadrukuNetto, 0.5, kolor_osi_strony_publikacji, LineStyle.Solid))
                            ImpositionState.SourcePage.Elements.Add(New Line(0, _Wysokosc_ZadrukuNetto / 2 + Form_Glowna.DI_Y_Parzysta.Value * SettingsExporter.UnitScale, _Szerokosc_ZadrukuNetto, _Wysokosc_ZadrukuNetto / 2 + Form_Glowna.DI_Y_Parzysta.Value * SettingsExporter.UnitScale, 0.5, kolor_osi_strony_publikacji, LineStyle.Solid))
                        End If
                        If _TypStrony = "S" And aktualna = 2 Then
                            ImpositionState.SourcePage.Elements.Add(New Line(_Szerokosc_ZadrukuNetto / 2 + Form_Glowna.DI_X_Parzysta.Value * SettingsExporter.UnitScale, 0, _Szerokosc_ZadrukuNetto / 2 + Form_Glowna.DI_X_Parzysta.Value * SettingsExporter.UnitScale, _Wysokosc_ZadrukuNetto, 0.5, kolor_osi_strony_publikacji, LineStyle.Solid))
                            ImpositionState.SourcePage.Elements.Add(New Line(0, _Wysokosc_ZadrukuNetto / 2 + Form_Glowna.DI_Y_Parzysta.Value * SettingsExporter.UnitScale, _Szerokosc_ZadrukuNetto, _Wysokosc_ZadrukuNetto / 2 + Form_Glowna.DI_Y_Parzysta.Value * SettingsExporter.UnitScale, 0.5, kolor_osi_strony_publikacji, LineStyle.Solid))
                        End If

                        'linia przecięcia osi strony publikacji:
                        Dim kolor_osi_strony_publikacji_linie_przeciecia As CmykColor
                        ' The exact centre cross is drawn after the offset axes, in 50% black with
                        ' large dashes. With a zero DI offset it lies directly on top of the axis
                        ' line.
                        kolor_osi_strony_publikacji_linie_przeciecia = New CmykColor(0.0F, 0.0F, 0.0F, 0.5F)
                        ImpositionState.SourcePage.Elements.Add(New Line(_Szerokosc_ZadrukuNetto / 2, 0, _Szerokosc_ZadrukuNetto / 2, _Wysokosc_ZadrukuNetto, 0.5, kolor_osi_strony_publikacji_linie_przeciecia, LineStyle.DashLarge))
                        ImpositionState.SourcePage.Elements.Add(New Line(0, _Wysokosc_ZadrukuNetto / 2, _Szerokosc_ZadrukuNetto, _Wysokosc_ZadrukuNetto / 2, 0.5, kolor_osi_strony_publikacji_linie_przeciecia, LineStyle.DashLarge))

                        ' Positioning marks are drawn only under this same digital-axis condition.
                        RysujPozycjonowanie()


                    End If

                    'rysowanie marginesów (obrysu papieru) na samym początku, to jest w tle:
                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then RysujPapier()

                    ' Imposition is skipped when the layout is a full sheet. The marks below are
                    ' drawn in either case.
                    If LayoutCalculator.IsFullSheet = False Then 'wykonanie impozycji
                        WykonajImpozycje_Multi(_signatureRowIndex)
                    End If

                    ' Density strips are drawn here, under the marks, when
                    ' SB_PaskiDensytometryczneNad is off, and after the marks when it is on, so
                    ' each pass draws them only once.
                    If Form_Opcje.SB_PaskiDensytometryczneNad.Value = False AndAlso Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True Then
                        'rysowanie paskow (czy jako obrys czy jako kwadraty):
                        If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = False Then RysujBrodzikiDefiniowane()
                        If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = True Then RysujBrodzikiZewnetrzne()

                    End If

                    ' Second progress step of the pass, taken after imposition has finished.
                    ProgressBarX2.Value = ProgressBarX2.Value + 1
                    ProgressBarX2.Text = My.Resources.ResourceStrings.txtPlik & "  " & ProgressBarX2.Value & "/" & ProgressBarX2.Maximum & vbCr & My.Resources.ResourceStrings.txtESC & StringTable.StringTable.LookupString(39978)
                    LabelX1.Text = CInt(ProgressBarX2.Value / ProgressBarX2.Maximum * 100) & "%"

                    ' IsRotated was cleared at the start of the method, so a true value here was
                    ' set during this run's drawing or imposition. The half-built page is dropped
                    ' and the whole method ends, so later passes and rows are not built and the
                    ' form stays open.
                    If ImpositionState.IsRotated = True Then
                        ImpositionState.SourcePage = Nothing
                        Exit Sub
                    End If

                    Oblicz_NajdluzszySpad_NajdluzszyZnacznik()

                    'pasery:
                    RysujPasery()

                    ' DodajOpis runs only when _pageDescription is not empty after PrzygotujOpis.
                    ' PrzygotujOpis receives the raw NUMER_ZESZYTU, NUMER_KOLEJNOSCI_STRONY and
                    ' row-type cells, not the normalised copies.
                    If Form_Glowna.ButtonX_ZnacznikiOpis.Checked = True Then
                        'tworzenie sobie tekstowej informacji opisowej na głównej karcie warstwy:
                        PrzygotujOpis(Form_Glowna.DataGridView_Skladka_M.Item(NUMER_ZESZYTU, _signatureRowIndex).Value, Form_Glowna.DataGridView_Skladka_M.Item(NUMER_KOLEJNOSCI_STRONY, _signatureRowIndex).Value, Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value)
                        'dodanie samych informacji opisowych:
                        If _pageDescription <> "" Then DodajOpis()
                    End If

                    'pasery2:
                    RysujPasery2()

                    '
                    'Rozpoczęcie rysowania znaczników standardowych.

                    'wycinka:
                    If Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = True Then RysujPasekPionowy(_signatureRowIndex)
                    'brutto:
                    If Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True Then RysujZnacznikiBrutto(aktualna, _signatureRowIndex)
                    'netto:
                    If Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True Then RysujZnacznikiNetto(aktualna, _signatureRowIndex)
                    'krzyżyk:
                    If Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = True Then RysujZnacznikiWycinki(_signatureRowIndex)

                    'paski:
                    If Form_Opcje.SB_PaskiDensytometryczneNad.Value = True AndAlso Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True Then

                        'rysowanie paskow (czy jako obrys czy jako kwadraty):
                        If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = False Then RysujBrodzikiDefiniowane()
                        ' Upper-layer placement of the density strips, chosen by the same
                        ' inside-or-outside switch as the lower placement.
                        If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = True Then RysujBrodzikiZewnetrzne()
                    End If

                    'sygnaturki:
                    If Form_Glowna.ButtonX_ZnacznikiSygnaturaG.Checked = True Then
                        ' Edge signatures follow the binding and the row type. For AOA and ANA, N
                        ' rows get glue strips and P rows get seal strips, numbered by Val of the
                        ' raw NUMER_KOLEJNOSCI_STRONY. AOA S rows get glue strips with the first
                        ' three characters of the sheet name.
                        If Form_Glowna.BI_KlejonaAOA.Checked = True And _TypStrony = "N" Then
                            EdgeSignatureDrawer.PrintGlueStrips(CInt(Val(_TypSkladki)))
                        End If
                        If Form_Glowna.BI_KlejonaANA.Checked = True And _TypStrony = "N" Then
                            EdgeSignatureDrawer.PrintGlueStrips(CInt(Val(_TypSkladki)))
                        End If
                        If Form_Glowna.BI_KlejonaANA.Checked = True And _TypStrony = "P" Then
                            EdgeSignatureDrawer.PrintSealStrips(CInt(Val(_TypSkladki)))
                        End If
                        If Form_Glowna.BI_KlejonaAOA.Checked = True And _TypStrony = "P" Then
                            EdgeSignatureDrawer.PrintSealStrips(CInt(Val(_TypSkladki)))
                        End If
                        If Form_Glowna.BI_KlejonaAOA.Checked = True And _TypStrony = "S" Then
                            EdgeSignatureDrawer.PrintGlueStripsWithText(CInt(Val(_TypSkladki)), Strings.Left(_NazwaArkusza, 3))
                        End If
                        ' The SzytoKlejona variants number by NUMER_ZESZYTU instead, and also
                        ' require _NrGrupy to match the values tested here. SzytoKlejona4 checks
                        ' only the plain "N" value and handles N and P rows, not S.
                        If Form_Glowna.BI_SzytoKlejona.Checked = True And (_NrGrupy = "N" Or _NrGrupy = "N" & My.Resources.ResourceStrings.txtNnawias) And _TypStrony = "N" Then
                            EdgeSignatureDrawer.PrintGlueStrips(CInt(_IloscStronSlad))
                        End If
                        If Form_Glowna.BI_SzytoKlejona.Checked = True And (_NrGrupy = "N" Or _NrGrupy = "N" & My.Resources.ResourceStrings.txtNnawias) And _TypStrony = "S" Then
                            EdgeSignatureDrawer.PrintGlueStripsWithText(CInt(_IloscStronSlad), Strings.Left(_NazwaArkusza, 3))
                        End If
                        If Form_Glowna.BI_SzytoKlejona4.Checked = True And _NrGrupy = "N" And _TypStrony = "N" Then
                            EdgeSignatureDrawer.PrintGlueStrips(CInt(_IloscStronSlad))
                        End If
                        If Form_Glowna.BI_SzytoKlejona4.Checked = True And _NrGrupy = "N" And _TypStrony = "P" Then
                            EdgeSignatureDrawer.PrintSealStrips(CInt(_IloscStronSlad))
                        End If
                    End If

                    'dla produktu 12-stronicowego
                    If LayoutCalculator.GroupSize = 12 Then
                        ' Extra cut marks for a group size of 12 are drawn on top of the standard
                        ' ones.
                        RysujZnacznikiWycinki_na12(_signatureRowIndex)
                    End If

                    'na samym końcu:
                    If Form_Glowna.ButtonX_ZnacznikiFalcowanie.Checked = True Then
                        ' The cross-fold marks for AOA, SzytoKlejona and AWA receive the raw
                        ' product name, without the binding suffixes that were appended to
                        ' _NazwaArkusza.
                        If Form_Glowna.BI_KlejonaAOA.Checked = True Then RysujZnacznikiLamaniaKrzyzowego(_TypStrony, Form_Glowna.DataGridView_Skladka_M.Item(Nazwa_produktu_M, _signatureRowIndex).Value)
                        If Form_Glowna.BI_SzytoKlejona.Checked = True Then RysujZnacznikiLamaniaKrzyzowego(_TypStrony, Form_Glowna.DataGridView_Skladka_M.Item(Nazwa_produktu_M, _signatureRowIndex).Value)
                        If Form_Glowna.BI_ZeszytowaAWA.Checked = True Then RysujZnacznikiLamaniaKrzyzowego(_TypStrony, Form_Glowna.DataGridView_Skladka_M.Item(Nazwa_produktu_M, _signatureRowIndex).Value)
                    End If


                    'makieta rysowana jako najwyższa warstwa
                    If Form_Opcje.SB_UmiescMakiety.Value = True Then

                        If Form_Glowna.RB_TrybOffsetowy.Value = True Then
                            'jeżeli jest włączona możliwość rozmieszczania makiety oraz sprawdza czy jest zaznaczona opcja rozmieszczania makiet oraz makieta jest włączona
                            If Form_Glowna.sb_RozmiarMakiety.Checked And Form_Glowna.sb_RozmiarMakiety.Enabled Then
                                ' Top-layer mock-up, drawn after every mark when
                                ' RB_MakietaNajwyzej is on. It is the counterpart of the
                                ' bottom-layer call, and the two are exclusive for each pass.
                                If Form_Glowna.RB_MakietaNajwyzej.Value = True Then RysujMakiete(Strings.Right(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value, 1))
                            End If
                        End If

                        'tryb cyfrowy:
                        If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                            'jeżeli jest włączona możliwość rozmieszczania makiety oraz sprawdza czy jest zaznaczona opcja rozmieszczania makiet oraz makieta jest włączona
                            If Form_Glowna.SB_DodajMakieteCyfra.Value And Form_Glowna.SB_DodajMakieteCyfra.Enabled Then
                                If Form_Glowna.RB_MakietaCyfraNajwyzej.Value = True Then RysujMakiete_cyfra(Strings.Right(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value, 1))
                            End If
                        End If


                    End If

                    ' Side and universal marks get the first character of the row type, while the
                    ' mock-up calls get the last. For a one-letter type such as "P", both are the
                    ' same.
                    RysujZnacznikiMarkiBocznej(Strings.Left(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value, 1))
                    RysujZnacznikiUniwersalne(Strings.Left(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value, 1))


                    ' The horizontal strip is given the current page explicitly; the other drawing
                    ' calls take no page argument.
                    RysujPasekPoziomy(ImpositionState.SourcePage)


                    ' The page's Edge and Body are captured before the trim-box step replaces
                    ' Dimensions. They are reused when building the dimensions of the perfector
                    ' page.
                    Dim pagedimensions As PageDimensions = ImpositionState.SourcePage.Dimensions
                    SettingsExporter.Wczytaj_Marginesy_Draw()

                    'dodajemy TrimBox do strony
                    If Form_Glowna.SB_DodajTrimBox.Value = True Then

                        ' _Szerokosc_PustaProste picks the DI_X offset for the side being built:
                        ' odd for N and S on pass 1, even for P and for every pass 2, and 0 in
                        ' offset mode.
                        Dim _Szerokosc_PustaProste As Single = 0

                        If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                            If aktualna = 1 Then

                                'ustawione dla strony nieparzystej:
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "N" Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "S" Then
                                    _Szerokosc_PustaProste = Form_Glowna.DI_X_Nieparzysta.Value
                                End If

                                'ustawione dla strony parzystej:
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "P" Then
                                    _Szerokosc_PustaProste = Form_Glowna.DI_X_Parzysta.Value
                                End If

                            End If

                            If aktualna = 2 Then
                                _Szerokosc_PustaProste = Form_Glowna.DI_X_Parzysta.Value
                            End If
                        Else 'tryb Offsetowy

                            _Szerokosc_PustaProste = 0

                        End If

                        Dim newpage_newdimensions As ExtendedPageDimensions
                        ' The new dimensions reuse the page's Edge and Body with all four margins
                        ' set to zero, and only the TrimBox is computed.
                        newpage_newdimensions = New ExtendedPageDimensions(pagedimensions.Edge, pagedimensions.Body)
                        With newpage_newdimensions
                            .TopMargin = 0
                            .BottomMargin = 0
                            .LeftMargin = 0
                            .RightMargin = 0

                            'Trimbox
                            .TrimBox.Width = _Szerokosc_ZadrukuNetto - (My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + ImpositionState.NineCellOffsetsA(1)) * SettingsExporter.UnitScale - (My.Settings.MarginesPrawy + ImpositionState.CropOffsetLeft + ImpositionState.NineCellOffsetsA(LayoutCalculator.CurrentMode)) * SettingsExporter.UnitScale
                            ' A height of 800 with bottom margin 10, top margin 10 and every
                            ' offset 0 at UnitScale 1 gives 780, with Top at 10 and Bottom at 790.
                            ' StripOffsets is read at index 1 and at ColumnCount * 2, so it needs
                            ' at least that upper bound.
                            .TrimBox.Height = _Wysokosc_ZadrukuNetto - (My.Settings.MarginesDolny + ImpositionState.ComputedBaseOffset + ImpositionState.StripOffsets(LayoutCalculator.ColumnCount * 2)) * SettingsExporter.UnitScale - (My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + ImpositionState.StripOffsets(1)) * SettingsExporter.UnitScale

                            .TrimBox.Top = (My.Settings.MarginesDolny + ImpositionState.ComputedBaseOffset + ImpositionState.StripOffsets(LayoutCalculator.ColumnCount * 2)) * SettingsExporter.UnitScale
                            .TrimBox.Bottom = _Wysokosc_ZadrukuNetto - (My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + ImpositionState.StripOffsets(1)) * SettingsExporter.UnitScale

                            .TrimBox.Left = (My.Settings.MarginesPrawy + ImpositionState.CropOffsetLeft + ImpositionState.NineCellOffsetsA(1)) * SettingsExporter.UnitScale

                            ' Right reads NineCellOffsetsA at CurrentMode * 2 and subtracts the
                            ' DI_X value twice inside the bracket, which moves Right outward by
                            ' twice its scaled amount. With width 600, left margin 10, DI_X 5,
                            ' other offsets 0 and UnitScale 1, Right is 600 - (10 - 10) = 600.
                            .TrimBox.Right = _Szerokosc_ZadrukuNetto - (My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + ImpositionState.NineCellOffsetsA(LayoutCalculator.CurrentMode * 2) _
                            - _Szerokosc_PustaProste - _Szerokosc_PustaProste) * SettingsExporter.UnitScale
                        End With

                        ' Assigned only when SB_DodajTrimBox is on. Otherwise the page keeps the
                        ' dimensions it was created with.
                        ImpositionState.SourcePage.Dimensions = newpage_newdimensions
                    End If

                    '

                    If Form_Glowna.SB_Perfector.Value = True Then

                        ' With SB_Perfector on, P rows and every second pass are turned by 180
                        ' degrees. The finished page is rendered to a temporary PDF, read back as
                        ' an imported page and placed rotated onto a new page of the same size.
                        If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "P" Or aktualna = 2 Then


                            Dim MyDocumentTemp As New Document
                            MyDocumentTemp.Pages.Add(ImpositionState.SourcePage)

                            ' The name is built from three Rnd values under BasePath. The loop
                            ' draws new values until the path is not in use, so this step never
                            ' writes over an existing file.
                            Dim _Sciezka_tymczasowego_pliku As String = SettingsExporter.BasePath & "\" & "tempPDF" & Rnd(10) & Rnd(10) & Rnd(10) & ".pdf"
                            'pętla sprawdzająca czy plik tymczasowy nie istnieje i w razie potrzeby losuje nową nazwę
                            While System.IO.File.Exists(_Sciezka_tymczasowego_pliku)
                                _Sciezka_tymczasowego_pliku = SettingsExporter.BasePath & "\" & "tempPDF" & Rnd(10) & Rnd(10) & Rnd(10) & ".pdf"
                            End While
                            ' Draw writes the whole page, including every mark and the trim box
                            ' set above, so the re-imported copy carries everything drawn so far.
                            MyDocumentTemp.Draw(_Sciezka_tymczasowego_pliku)

                            ' The page is read back by its 1-based number from the file just
                            ' written. TryMeasureFilePage is then called on the same file, and
                            ' SettingsExporter.CurrentPage supplies the boxes used below.
                            Dim _Pobierz_strone_z_pliku As PdfPage = New PdfDocument(_Sciezka_tymczasowego_pliku).GetPage(1)

                            SettingsExporter.TryMeasureFilePage(_Sciezka_tymczasowego_pliku, 1, True)

                            'ustalanie nowych wymiarów strony tymczasowe
                            Dim newpageTemp_newdimensions As ExtendedPageDimensions
                            newpageTemp_newdimensions = New ExtendedPageDimensions(pagedimensions.Edge, pagedimensions.Body)
                            With newpageTemp_newdimensions
                                .TopMargin = 0
                                .BottomMargin = 0
                                .LeftMargin = 0
                                .RightMargin = 0

                                'ustalanie nowych wymiarów strony
                                .CropBox.Width = SettingsExporter.CurrentPage.CropBox.Width
                                .CropBox.Height = SettingsExporter.CurrentPage.CropBox.Height
                                ' Each box is mirrored across the page body, as a 180-degree turn
                                ' requires. For a body height of 800 and a crop box with Top 20
                                ' and height 700, the new Top is 800 - 20 - 700 = 80 and the new
                                ' Bottom is 780. Left and Right are mirrored the same way against
                                ' the body width.
                                .CropBox.Top = newpageTemp_newdimensions.Body.Height - SettingsExporter.CurrentPage.CropBox.Top - SettingsExporter.CurrentPage.CropBox.Height
                                .CropBox.Bottom = newpageTemp_newdimensions.CropBox.Top + SettingsExporter.CurrentPage.CropBox.Height
                                .CropBox.Left = newpageTemp_newdimensions.Body.Width - SettingsExporter.CurrentPage.CropBox.Left - SettingsExporter.CurrentPage.CropBox.Width
                                .CropBox.Right = newpageTemp_newdimensions.CropBox.Left + SettingsExporter.CurrentPage.CropBox.Width

                                .TrimBox.Width = SettingsExporter.CurrentPage.TrimBox.Width
                                .TrimBox.Height = SettingsExporter.CurrentPage.TrimBox.Height
                                .TrimBox.Top = newpageTemp_newdimensions.Body.Height - SettingsExporter.CurrentPage.TrimBox.Top - SettingsExporter.CurrentPage.TrimBox.Height
                                .TrimBox.Bottom = newpageTemp_newdimensions.TrimBox.Top + SettingsExporter.CurrentPage.TrimBox.Height
                                .TrimBox.Left = newpageTemp_newdimensions.Body.Width - SettingsExporter.CurrentPage.TrimBox.Left - SettingsExporter.CurrentPage.TrimBox.Width
                                .TrimBox.Right = newpageTemp_newdimensions.TrimBox.Left + SettingsExporter.CurrentPage.TrimBox.Width
                            End With


                            ' The imported page is placed at 0, 0 with a scale of 1, so its Width
                            ' and Height match the page that was drawn.
                            Dim mergedPage As New ImportedPageArea(_Pobierz_strone_z_pliku, 0, 0, 1)
                            'przekręcanie strony o 180 stopni:
                            mergedPage.Angle = 180
                            ' A 180-degree turn about the element's origin would put the content
                            ' above and to the left of the page. X and Y are therefore moved to
                            ' the far corner, which brings the turned content back onto a page of
                            ' the same size.
                            mergedPage.X = mergedPage.Width
                            mergedPage.Y = mergedPage.Height

                            'dodawanie kolejnych elementów:
                            ImpositionState.SourcePage = New Page(mergedPage.Width, mergedPage.Height, 0)

                            'przypisywanie parametrów dla strony nowej:
                            ImpositionState.SourcePage.Dimensions = newpageTemp_newdimensions
                            ' SourcePage now points to the rotated page, so every document below
                            ' receives the turned version.
                            ImpositionState.SourcePage.Elements.Add(mergedPage)

                        End If

                    End If

                    'dodawanie gotowej strony do pliku pdf gdzie konwersja jest wykonywana 
                    Dim CzyDodacDoMainPliku As Boolean = False

                    ' The pass's page is saved on its own when JPG previews are requested, when
                    ' RecentCount is 1 or when IsLandscape is set. Any one of these is enough.
                    If Form_Glowna.ChB_GenerujPrevJpg.Value = True Then CzyDodacDoMainPliku = True
                    If SettingsExporter.RecentCount = 1 Then CzyDodacDoMainPliku = True
                    If SettingsExporter.IsLandscape = True Then CzyDodacDoMainPliku = True

                    If CzyDodacDoMainPliku = True Then
                        If SettingsExporter.IsMergeEnabled = True Then SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)

                        ' MyDocumentMergeStrona was created fresh at the start of this pass, so it
                        ' holds just this page when it is saved to OutputDirectory, with
                        ' ChB_Optymalizacja passed as the optimisation flag.
                        MyDocumentMergeStrona.Pages.Add(ImpositionState.SourcePage)
                        ' After a failed write the form is closed and the method ends, so no later
                        ' pass or row is built.
                        If SettingsExporter.SaveDocument(MyDocumentMergeStrona, ImpositionState.OutputDirectory, Form_Glowna.ChB_Optymalizacja.Value) = False Then Me.Close() : Exit Sub
                    End If

                    ' Collated output with a RecentCount above 1 collects every pass's page into
                    ' MyDocumentMerge, which is neither created nor saved in this method.
                    If SettingsExporter.IsCollated And SettingsExporter.RecentCount > 1 Then

                        If SettingsExporter.IsMergeEnabled = True Then
                            SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)
                        End If

                        MyDocumentMerge.Pages.Add(ImpositionState.SourcePage)
                    End If

                    'dodawanie gotowego arkusza do pliku pdf gdzie każda sygnatura jest zapisywana do osobnego pliku

                    If SettingsExporter.IsDuplexPrint And SettingsExporter.RecentCount > 1 Then

                        ' Duplex pairing: an N row starts a new per-signature document holding its
                        ' page and records the next row index as its expected even partner. A P
                        ' row adds its page and saves the document to TemplateName. Rows 4 N and 5
                        ' P give one file with both pages.
                        If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) <> "S" Then

                            If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "N" Then
                                MyDocumentMergeArkusz = New MergeDocument()
                                wiersz_parzysty = _signatureRowIndex + 1
                            End If

                            If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "N" Then
                                If SettingsExporter.IsMergeEnabled = True Then
                                    SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)
                                End If

                                MyDocumentMergeArkusz.Pages.Add(ImpositionState.SourcePage)
                            End If
                            If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "P" Then
                                ' A P row that does not directly follow its N row starts a
                                ' document of its own. If row 5 is skipped by the marker filter
                                ' and row 6 is P, the recorded value 5 differs from 6, so row 6 is
                                ' saved alone.
                                If wiersz_parzysty <> _signatureRowIndex Then MyDocumentMergeArkusz = New MergeDocument()
                                If SettingsExporter.IsMergeEnabled = True Then
                                    SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)
                                End If

                                MyDocumentMergeArkusz.Pages.Add(ImpositionState.SourcePage)
                            End If
                            If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "P" Then
                                If SettingsExporter.SaveDocument(MyDocumentMergeArkusz, ImpositionState.TemplateName, False) = False Then
                                    Me.Close()
                                    Exit Sub
                                End If
                                ' ProductCode is set to TemplateName only after a successful save.
                                ' A failed save closes the form before this assignment.
                                ImpositionState.ProductCode = ImpositionState.TemplateName
                            End If
                        End If

                        ' Both passes of an S row go into one document: pass 1 starts it, and pass
                        ' 2 adds the second page and saves to TemplateName. The save therefore
                        ' depends on the pass count above being 2, which also requires digital
                        ' mode and decorations off.
                        If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "S" And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = True Then

                            'tworzenie plików w sygnaturach na dwa pliki
                            If aktualna = 1 Then
                                MyDocumentMergeArkusz = New MergeDocument()
                            End If
                            If aktualna = 1 Then

                                If SettingsExporter.IsMergeEnabled = True Then
                                    SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)
                                End If

                                MyDocumentMergeArkusz.Pages.Add(ImpositionState.SourcePage)
                            End If
                            If aktualna = 2 Then
                                If SettingsExporter.IsMergeEnabled = True Then
                                    SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)
                                End If

                                MyDocumentMergeArkusz.Pages.Add(ImpositionState.SourcePage)
                            End If
                            If aktualna = 2 Then
                                If SettingsExporter.SaveDocument(MyDocumentMergeArkusz, ImpositionState.TemplateName, False) = False Then
                                    Me.Close()
                                    Exit Sub
                                End If

                                ImpositionState.ProductCode = ImpositionState.TemplateName
                            End If
                        End If

                        'wersja z zachowaniem formatu sygnatury na ten sam arkusz (bez rozdzielania przedniej i tylnej sygnatury)
                        If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Rodzaj_papieru_M, _signatureRowIndex).Value) = "S" And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = False Then

                            ' S rows without the split option save each pass's page alone, to
                            ' OutputDirectory rather than TemplateName.
                            MyDocumentMergeArkusz = New MergeDocument()

                            If SettingsExporter.IsMergeEnabled = True Then SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)

                            MyDocumentMergeArkusz.Pages.Add(ImpositionState.SourcePage)

                            If SettingsExporter.SaveDocument(MyDocumentMergeArkusz, ImpositionState.OutputDirectory, False) = False Then Me.Close() : Exit Sub


                        End If

                    End If
                Next aktualna
            End If
        Next _signatureRowIndex

    End Sub

End Class
End Namespace
