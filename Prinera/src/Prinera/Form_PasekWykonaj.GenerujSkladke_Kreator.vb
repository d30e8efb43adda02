' Builds the imposed PDF sheet for one set, once per printed side, using shared `ImpositionState`,
' `SettingsExporter` and form controls. Each pass sets the side's margins in `My.Settings`, sizes
' a new `Page` and draws onto `ImpositionState.SourcePage` in a fixed order: lower layers, then
' the imposition, then marks and upper layers. It then optionally sets a trim box or swaps in a
' 180-degree-rotated copy for a perfector second side. Finally it saves the page or appends it to
' merge documents. The margin settings are changed during the loop and written back from locals
' taken at the start, both after the loop and on the early rotated exit.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports App.Geometry
Imports KeyHandling
Imports SettingsExport
Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' `Komplet` is passed to file naming and to the description so every file produced for this
    ''' set carries its number, while the loop index `i` (1 or 2) selects the odd or even side
    ''' everywhere below.
    ''' </summary>
    Sub GenerujSkladke_Kreator(Komplet As Integer)

        ImpositionState.IsSplitPages = False
        ' The margins are read into locals after `ApplyPaperMargins` runs, so whatever it leaves
        ' in the settings is the state that gets restored when this method finishes.
        ImpositionState.ApplyPaperMargins()
        ' These four locals are the baseline for every side: per-side code resets from them
        ' instead of adding onto values left by the previous pass, and they are written back at
        ' the end.
        Dim MarginesLewy As Single = My.Settings.MarginesLewy
        Dim MarginesPrawy As Single = My.Settings.MarginesPrawy
        Dim MarginesGorny As Single = My.Settings.MarginesGorny
        Dim MarginesDolny As Single = My.Settings.MarginesDolny
        ImpositionState.IsRotated = False
        ' Stays 0 when no sheet flag below matches, in which case the loop body never runs and
        ' only the margin restore at the end executes.
        Dim MaxStron As Integer = 0
        Dim i As Integer = 1
        'ilość stron
        SettingsExporter.MergeCount = 1
        ' The checks run in order and later ones overwrite earlier ones, e.g. a sheet flagged both
        ' `DoubleSided` and `Perfector` ends with `MaxStron` = 1.
        If SheetData.DoubleSided Or SheetData.Mirrored Then MaxStron = 2
        If SheetData.Perfector Then MaxStron = 1
        If SheetData.SingleSided Or SheetData.SingleSidedMirrored Then
            ' A single-sided sheet gets a second pass only when the add-even-side checkbox is both
            ' enabled and ticked; either condition false gives one side.
            If Form_Glowna.ChB_Cyfra_DodajParzysta.Enabled And Form_Glowna.ChB_Cyfra_DodajParzysta.Value Then
                MaxStron = 2
            Else
                MaxStron = 1
            End If
        End If
        For i = 1 To MaxStron
            ' The progress bar counts sides across the whole run, not per call, so `Maximum` must
            ' already cover every side of every set.
            ProgressBarX2.Value += 1
            ProgressBarX2.Text = My.Resources.ResourceStrings.txtPlik & "..." & CStr(ProgressBarX2.Value) & "/" & CStr(ProgressBarX2.Maximum) & "; " & My.Resources.ResourceStrings.txtESC & Global.StringTable.StringTable.LookupString(39978)
            ' Percentage is rounded by `CInt`, which uses banker's rounding: `Value` 3 of
            ' `Maximum` 8 gives 37.5, shown as 38%.
            LabelX1.Text = CStr(CInt(ProgressBarX2.Value / ProgressBarX2.Maximum * 100)) & "%"
            ' Offset mode sizes the page as paper adjustment plus both margins on each axis;
            ' `PaddingTop` later becomes the page width and `PaddingLeft` the height.
            If Form_Glowna.RB_TrybOffsetowy.Value = True Then
                SettingsExporter.PaddingTop = ImpositionState.PaperWidthAdjust + My.Settings.MarginesPrawy + My.Settings.MarginesLewy
                SettingsExporter.PaddingLeft = ImpositionState.PaperHeightAdjust + My.Settings.MarginesDolny + My.Settings.MarginesGorny
                ' For plate, paper, gripper-paper or mock-up sizing, the left/right pair is
                ' shifted by the side's offset, adding to one and subtracting from the other. With
                ' left 10, right 10 and `nud_PNP` 3, side 1 gets 13 and 7, so the sum used for the
                ' page size above stays 20.
                If Form_Glowna.sb_RozmiarPlyty.Checked = True Or Form_Glowna.sb_RozmiarPapieru.Checked = True Or Form_Glowna.sb_RozmiarPapieruChwyt.Checked = True Or Form_Glowna.sb_RozmiarMakiety.Checked = True Then
                    ' Resetting to the baseline first keeps side 2's `nud_PP` shift from stacking
                    ' on side 1's `nud_PNP` shift.
                    My.Settings.MarginesLewy = MarginesLewy
                    My.Settings.MarginesPrawy = MarginesPrawy
                    If i = 1 Then
                        My.Settings.MarginesLewy = My.Settings.MarginesLewy + System.Convert.ToSingle(Form_PrzesuniecieLP_na_plycie.nud_PNP.Value)
                        My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - System.Convert.ToSingle(Form_PrzesuniecieLP_na_plycie.nud_PNP.Value)
                    End If
                    If i = 2 Then
                        My.Settings.MarginesLewy = My.Settings.MarginesLewy + System.Convert.ToSingle(Form_PrzesuniecieLP_na_plycie.nud_PP.Value)
                        My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - System.Convert.ToSingle(Form_PrzesuniecieLP_na_plycie.nud_PP.Value)
                    End If
                End If
                ' Same shift for print-area sizing, but only when its option is also on; if
                ' several of these blocks match, each resets first, so the shift applies once.
                If Form_Glowna.sb_PoleZadruku.Checked = True And Form_Glowna.sb_PoleZadruku_ZMB.Value = True Then
                    My.Settings.MarginesLewy = MarginesLewy
                    My.Settings.MarginesPrawy = MarginesPrawy
                    If i = 1 Then
                        My.Settings.MarginesLewy = My.Settings.MarginesLewy + System.Convert.ToSingle(Form_PrzesuniecieLP_na_plycie.nud_PNP.Value)
                        My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - System.Convert.ToSingle(Form_PrzesuniecieLP_na_plycie.nud_PNP.Value)
                    End If
                    If i = 2 Then
                        My.Settings.MarginesLewy = My.Settings.MarginesLewy + System.Convert.ToSingle(Form_PrzesuniecieLP_na_plycie.nud_PP.Value)
                        My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - System.Convert.ToSingle(Form_PrzesuniecieLP_na_plycie.nud_PP.Value)
                    End If
                End If
                ' Same shift again for the gripper print-area option, with the same
                ' reset-then-shift rule.
                If Form_Glowna.sb_PoleZadrukuChwyt.Checked = True And Form_Glowna.sb_PoleZadrukuChwyt_ZMB.Value = True Then
                    My.Settings.MarginesLewy = MarginesLewy
                    My.Settings.MarginesPrawy = MarginesPrawy
                    If i = 1 Then
                        My.Settings.MarginesLewy = My.Settings.MarginesLewy + System.Convert.ToSingle(Form_PrzesuniecieLP_na_plycie.nud_PNP.Value)
                        My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - System.Convert.ToSingle(Form_PrzesuniecieLP_na_plycie.nud_PNP.Value)
                    End If
                    If i = 2 Then
                        My.Settings.MarginesLewy = My.Settings.MarginesLewy + System.Convert.ToSingle(Form_PrzesuniecieLP_na_plycie.nud_PP.Value)
                        My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - System.Convert.ToSingle(Form_PrzesuniecieLP_na_plycie.nud_PP.Value)
                    End If
                End If
            End If
            ' Digital mode: without an explicit paper size, the page size is built from
            ' adjustments plus margins exactly as in offset mode.
            If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                'ustawienie pola wydruku
                If Form_Glowna.SB_PZ_CyfraPapier.Value = False Then
                    SettingsExporter.PaddingTop = ImpositionState.PaperWidthAdjust + My.Settings.MarginesPrawy + My.Settings.MarginesLewy
                    SettingsExporter.PaddingLeft = ImpositionState.PaperHeightAdjust + My.Settings.MarginesDolny + My.Settings.MarginesGorny
                End If
                If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                    ' A positive width or height typed by the user replaces that axis
                    ' independently; zero falls back to the adjustment alone, with no margins
                    ' added.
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
                'ustawienie pola wydruku, margines i alayn
                If i = 1 AndAlso Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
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
                ' Side 2 mirrors the rule above with the even-side offsets, again deciding
                ' horizontal and vertical pairs separately.
                If i = 2 AndAlso Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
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

            ' Page size in PDF units; e.g. `PaddingTop` 300 with `UnitScale` 2 gives a 600-wide
            ' page. All drawing coordinates below are scaled by the same factor.
            Dim MatrycaSzerokosc As Single = SettingsExporter.PaddingTop * SettingsExporter.UnitScale
            Dim MatrycaWysokosc As Single = SettingsExporter.PaddingLeft * SettingsExporter.UnitScale
            ' Naming for this side sets the paths read next; the folder for JPG previews is taken
            ' here, before `OutputDirectory` may be redirected.
            Okresl_nazwe_pliku_solo("", "", "", Komplet, i, "")
            Dim FolderwPliku As String = IO.Path.GetDirectoryName(ImpositionState.LastErrorCode)
            ' With decorations on, output goes to a fixed preview file in `BasePath`, and that
            ' path also feeds the metadata fallbacks and preview steps below.
            If SettingsExporter.DecorationsEnabled = True Then
                ImpositionState.OutputDirectory = SettingsExporter.BasePath & "\" & "Podglad_sklad.pdf"
            End If

            ' A fresh merge document and page per side, so nothing drawn for side 1 carries into
            ' side 2.
            MyDocumentMergeStrona = New Merger.MergeDocument
            ImpositionState.SourcePage = New Page(MatrycaSzerokosc, MatrycaWysokosc, 0.0F)

            ' Primary-area decoration is added before any drawing, so later elements lie over it;
            ' secondary-area decoration is added only when the page is stored.
            If SettingsExporter.IsMergeEnabled = True Then SettingsExporter.DecorateWithPrimaryArea(ImpositionState.SourcePage)

            'deklaracja koloru rysowania
            Dim SuperBlack As New CmykColor(0.0F, 0.0F, 0.0F, 0.0F)
            Dim Czerwony As New CmykColor(0.0F, 1.0F, 1.0F, 0.1F)
            Dim c As ceTe.DynamicPDF.Color
            ' Colour for the centre cross drawn next.
            c = New CmykColor(0.0F, 0.0F, CType(0.3, Single), CType(0.3, Single))

            ' The centre cross is added first, so elements added later, such as the imposition,
            ' are drawn over it.
            If SettingsExporter.DecorationsEnabled = True And Form_Glowna.SB_PZ_CyfraPapier.Value = True And Form_Glowna.RB_TrybOffsetowy.Value = False Then
                ImpositionState.SourcePage.Elements.Add(New Line(MatrycaSzerokosc / 2.0F, 0, MatrycaSzerokosc / 2.0F, MatrycaWysokosc, 0.5, c))
                ImpositionState.SourcePage.Elements.Add(New Line(0, MatrycaWysokosc / 2.0F, MatrycaSzerokosc, MatrycaWysokosc / 2.0F, 0.5, c))
            End If

            ' Sizes of the placed items are computed before mock-ups and imposition, which both
            ' run after this call.
            ObliczRozmiaryUzytkow_Kreator()
            ' Mock-ups placed here, before the imposition, end up beneath it; the mirrored block
            ' further down handles the "on top" choice, and the two are exclusive through the
            ' `Najwyzej` radio values.
            If Form_Opcje.SB_UmiescMakiety.Value = True Then
                If Form_Glowna.RB_TrybOffsetowy.Value = True Then
                    If Form_Glowna.sb_RozmiarMakiety.Checked = True And Form_Glowna.sb_RozmiarMakiety.Enabled = True AndAlso Form_Glowna.RB_MakietaNajwyzej.Value = False Then
                        RysujMakiete(i)
                    End If
                End If
                If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                    If Form_Glowna.SB_DodajMakieteCyfra.Value = True And Form_Glowna.SB_DodajMakieteCyfra.Enabled = True AndAlso Form_Glowna.RB_MakietaCyfraNajwyzej.Value = False Then
                        RysujMakiete_cyfra(i)
                    End If
                End If
            End If
            'nakladki
            If Form_Glowna.RB_TrybOffsetowy.Value = False And Form_Glowna.SB_PZ_CyfraPapier.Value = True AndAlso Form_Glowna.sb_OsiePapieru.Value = True Then
                Dim c_os As CmykColor = New CmykColor(0.0F, 0.0F, 0.0F, 0.25F)
                If i = 1 Then
                    ImpositionState.SourcePage.Elements.Add(New Line(MatrycaSzerokosc / 2.0F + System.Convert.ToSingle(Form_Glowna.DI_X_Nieparzysta.Value) * SettingsExporter.UnitScale, 0, MatrycaSzerokosc / 2.0F + System.Convert.ToSingle(Form_Glowna.DI_X_Nieparzysta.Value) * SettingsExporter.UnitScale, MatrycaWysokosc, 0.5, c_os, LineStyle.Solid))
                    ImpositionState.SourcePage.Elements.Add(New Line(0, MatrycaWysokosc / 2.0F + System.Convert.ToSingle(Form_Glowna.DI_Y_Nieparzysta.Value) * SettingsExporter.UnitScale, MatrycaSzerokosc, MatrycaWysokosc / 2.0F + System.Convert.ToSingle(Form_Glowna.DI_Y_Nieparzysta.Value) * SettingsExporter.UnitScale, 0.5, c_os, LineStyle.Solid))
                End If
                If i = 2 Then
                    ImpositionState.SourcePage.Elements.Add(New Line(MatrycaSzerokosc / 2.0F + System.Convert.ToSingle(Form_Glowna.DI_X_Parzysta.Value) * SettingsExporter.UnitScale, 0, MatrycaSzerokosc / 2.0F + System.Convert.ToSingle(Form_Glowna.DI_X_Parzysta.Value) * SettingsExporter.UnitScale, MatrycaWysokosc, 0.5, c_os, LineStyle.Solid))
                    ImpositionState.SourcePage.Elements.Add(New Line(0, MatrycaWysokosc / 2.0F + System.Convert.ToSingle(Form_Glowna.DI_Y_Parzysta.Value) * SettingsExporter.UnitScale, MatrycaSzerokosc, MatrycaWysokosc / 2.0F + System.Convert.ToSingle(Form_Glowna.DI_Y_Parzysta.Value) * SettingsExporter.UnitScale, 0.5, c_os, LineStyle.Solid))
                End If
                Dim c2 As CmykColor
                c2 = New CmykColor(0.0F, 0.0F, 0.0F, 0.5F)
                ImpositionState.SourcePage.Elements.Add(New Line(MatrycaSzerokosc / 2.0F, 0, MatrycaSzerokosc / 2.0F, MatrycaWysokosc, 0.5, c2, LineStyle.DashLarge))
                ImpositionState.SourcePage.Elements.Add(New Line(0, MatrycaWysokosc / 2.0F, MatrycaSzerokosc, MatrycaWysokosc / 2.0F, 0.5, c2, LineStyle.DashLarge))
                RysujPozycjonowanie()
            End If

            'generowanie paska znacznikow
            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then RysujPapier()
            'rysowanie brodzików do ocentrowania
            If Form_Opcje.SB_PaskiDensytometryczneNad.Value = False Then
                If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True Then
                    If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = False Then RysujBrodzikiDefiniowane()
                    If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = True Then RysujBrodzikiZewnetrzne()
                End If
            End If
            ' The imposition draws the placed items for side `i` onto `SourcePage` and may set
            ' `IsRotated`, checked next.
            WykonajImpozycje_Kreator(i)
            ' When the imposition turns the sheet, the page is dropped, the margins are restored
            ' and the sub returns before any file for this side is written.
            If ImpositionState.IsRotated = True Then
                ImpositionState.SourcePage = Nothing
                My.Settings.MarginesLewy = MarginesLewy
                My.Settings.MarginesPrawy = MarginesPrawy
                My.Settings.MarginesGorny = MarginesGorny
                My.Settings.MarginesDolny = MarginesDolny
                Exit Sub
            End If
            ' Marks from here on are added after the imposition, so they sit on top of it;
            ' `Oblicz_NajdluzszySpad_NajdluzszyZnacznik` runs before the register marks that
            ' follow it.
            If Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = True Then RysujPasekPionowy(i)
            Oblicz_NajdluzszySpad_NajdluzszyZnacznik()
            RysujPasery()
            If Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = True Then RysujZnacznikiWycinki(i)
            If Form_Glowna.ButtonX_ZnacznikiOpis.Checked = True Then
                PrzygotujOpis("0", Komplet, i)
                ' The description text field is cleared before `DodajOpis` is called, after
                ' `PrzygotujOpis` has run for this side.
                _pageDescription = "" : DodajOpis()
            End If
            RysujPasery2()
            If Form_Opcje.SB_PaskiDensytometryczneNad.Value = True Then
                If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True Then
                    If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = False Then RysujBrodzikiDefiniowane()
                    If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = True Then RysujBrodzikiZewnetrzne()
                End If
            End If
            ' Mock-ups chosen to sit on top are added here, after the imposition and marks.
            If Form_Opcje.SB_UmiescMakiety.Value = True Then
                If Form_Glowna.RB_TrybOffsetowy.Value = True Then
                    If Form_Glowna.sb_RozmiarMakiety.Checked = True And Form_Glowna.sb_RozmiarMakiety.Enabled = True AndAlso Form_Glowna.RB_MakietaNajwyzej.Value = True Then
                        RysujMakiete(i)
                    End If
                End If
                If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                    If Form_Glowna.SB_DodajMakieteCyfra.Value = True And Form_Glowna.SB_DodajMakieteCyfra.Enabled = True AndAlso Form_Glowna.RB_MakietaCyfraNajwyzej.Value = True Then
                        RysujMakiete_cyfra(i)
                    End If
                End If
            End If
            RysujZnacznikiMarkiBocznej(i)
            RysujZnacznikiUniwersalne(i)
            RysujPasekPoziomy(ImpositionState.SourcePage)
            'simposium bleed
            Dim ExtPageDimensions As ceTe.DynamicPDF.PageDimensions = ImpositionState.SourcePage.Dimensions
            Dim bleed_sl, bleed_pr, bleed_gr, bleed_dl As Single
            ' One bleed value is applied on all four sides.
            bleed_sl = Form_Glowna.NUD_Sl_i.Value
            bleed_pr = Form_Glowna.NUD_Sl_i.Value
            bleed_gr = Form_Glowna.NUD_Sl_i.Value
            bleed_dl = Form_Glowna.NUD_Sl_i.Value
            ' With margins zeroed, the trim box is inset from each edge by margin, crop offset and
            ' bleed. Width 600, scale 1, left and right 10, `CropOffsetLeft` 2, bleed 3 gives
            ' width 570, left 15 and right 585. In digital mode the side's X offset is subtracted
            ' twice from the right inset, so trim 1 moves `Right` to 587.
            If Form_Glowna.SB_DodajTrimBox.Value = True Then
                Dim trim As Single = 0
                ' Offset mode leaves `trim` at 0, so only digital mode shifts the right edge.
                If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                    If i = 1 Then trim = Convert.ToSingle(Form_Glowna.DI_X_Nieparzysta.Value)
                    If i = 2 Then trim = Convert.ToSingle(Form_Glowna.DI_X_Parzysta.Value)
                End If
                Dim extdim As ExtendedPageDimensions = New ExtendedPageDimensions(ExtPageDimensions.Edge, ExtPageDimensions.Body)
                extdim.TopMargin = 0
                extdim.BottomMargin = 0
                extdim.LeftMargin = 0
                extdim.RightMargin = 0
                With extdim
                    .TrimBox.Width = MatrycaSzerokosc - (My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + bleed_sl) * SettingsExporter.UnitScale - (My.Settings.MarginesPrawy + ImpositionState.CropOffsetLeft + bleed_pr) * SettingsExporter.UnitScale
                    .TrimBox.Height = MatrycaWysokosc - (My.Settings.MarginesDolny + ImpositionState.ComputedBaseOffset + bleed_dl) * SettingsExporter.UnitScale - (My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + bleed_gr) * SettingsExporter.UnitScale
                    .TrimBox.Top = (My.Settings.MarginesDolny + ImpositionState.ComputedBaseOffset + bleed_dl) * SettingsExporter.UnitScale
                    .TrimBox.Bottom = MatrycaWysokosc - (My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + bleed_gr) * SettingsExporter.UnitScale
                    .TrimBox.Left = (My.Settings.MarginesPrawy + ImpositionState.CropOffsetLeft + bleed_sl) * SettingsExporter.UnitScale
                    .TrimBox.Right = MatrycaSzerokosc - (My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + bleed_pr - trim - trim) * SettingsExporter.UnitScale
                End With
                ImpositionState.SourcePage.Dimensions = extdim

            End If
            'ostatnia modyfikacja strony
            'tworzymy stronę użytku jeśli trzeba na bazie skłądu - na drukarkę perfector
            If Form_Glowna.SB_Perfector.Value = True And i = 2 Then
                'generujemy plik na dysku, bo inaczej pojawiaja się dziwne znaczki
                Dim DocTMP As New Document
                DocTMP.Pages.Add(ImpositionState.SourcePage)
                Dim pathTMP As String
                ' The temp name joins three `Rnd` results; the loop redraws until no file with
                ' that name exists in `BasePath`.
                pathTMP = SettingsExporter.BasePath & "\" & Rnd(10) & Rnd(10) & Rnd(10) & ".pdf"
                While IO.File.Exists(pathTMP)
                    pathTMP = SettingsExporter.BasePath & "\" & Rnd(10) & Rnd(10) & Rnd(10) & ".pdf"
                End While
                DocTMP.Draw(pathTMP)
                Dim PdfPage As Merger.PdfPage = New Merger.PdfDocument(pathTMP).GetPage(1)
                ' The boxes read from `SettingsExporter.CurrentPage` below are taken after this
                ' measurement of the temp file.
                SettingsExporter.TryMeasureFilePage(pathTMP, 1, True)
                Dim ExtPageDimensionsPerfector As ExtendedPageDimensions = New ExtendedPageDimensions(ExtPageDimensions.Edge, ExtPageDimensions.Body)
                ExtPageDimensionsPerfector.TopMargin = 0
                ExtPageDimensionsPerfector.BottomMargin = 0
                ExtPageDimensionsPerfector.LeftMargin = 0
                ExtPageDimensionsPerfector.RightMargin = 0
                With ExtPageDimensionsPerfector
                    .CropBox.Width = SettingsExporter.CurrentPage.CropBox.Width
                    .CropBox.Height = SettingsExporter.CurrentPage.CropBox.Height
                    ' Boxes are mirrored through the body for the half turn: body height 500, crop
                    ' top 20 and height 400 give top 80 and bottom 480; left/right use the body
                    ' width the same way.
                    .CropBox.Top = .Body.Height - SettingsExporter.CurrentPage.CropBox.Top - SettingsExporter.CurrentPage.CropBox.Height
                    .CropBox.Bottom = .CropBox.Top + SettingsExporter.CurrentPage.CropBox.Height
                    .CropBox.Left = .Body.Width - SettingsExporter.CurrentPage.CropBox.Left - SettingsExporter.CurrentPage.CropBox.Width
                    .CropBox.Right = .CropBox.Left + SettingsExporter.CurrentPage.CropBox.Width
                    .TrimBox.Width = SettingsExporter.CurrentPage.TrimBox.Width
                    .TrimBox.Height = SettingsExporter.CurrentPage.TrimBox.Height
                    .TrimBox.Top = .Body.Height - SettingsExporter.CurrentPage.TrimBox.Top - SettingsExporter.CurrentPage.TrimBox.Height
                    .TrimBox.Bottom = .TrimBox.Top + SettingsExporter.CurrentPage.TrimBox.Height
                    .TrimBox.Left = .Body.Width - SettingsExporter.CurrentPage.TrimBox.Left - SettingsExporter.CurrentPage.TrimBox.Width
                    .TrimBox.Right = .TrimBox.Left + SettingsExporter.CurrentPage.TrimBox.Width
                End With
                ' Rotating 180 degrees about the origin would put the content at negative
                ' coordinates. Moving X and Y by the area's width and height brings it back onto
                ' the new page of the same size.
                Dim rotation As New Merger.ImportedPageArea(PdfPage, 0, 0, 1)
                rotation.Angle = 180
                rotation.X = rotation.Width
                rotation.Y = rotation.Height
                ImpositionState.SourcePage = New Page(rotation.Width, rotation.Height, 0)
                ImpositionState.SourcePage.Dimensions = ExtPageDimensionsPerfector
                ImpositionState.SourcePage.Elements.Add(rotation)
            End If

            ' When an options field is empty, title, author, subject and keywords each fall back
            ' to the file name of the current output path.
            MyDocumentMergeStrona.Producer = SettingsExporter.ProducerName
            MyDocumentMergeStrona.Creator = SettingsExporter.CreatorName
            If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                MyDocumentMergeStrona.Title = Form_Opcje.TextBoxX_Tytul.Text
            Else
                MyDocumentMergeStrona.Title = IO.Path.GetFileName(ImpositionState.OutputDirectory)
            End If
            If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                MyDocumentMergeStrona.Author = Form_Opcje.TextBoxX_Autor.Text
            Else
                MyDocumentMergeStrona.Author = IO.Path.GetFileName(ImpositionState.OutputDirectory)
            End If
            If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                MyDocumentMergeStrona.Subject = Form_Opcje.TextBoxX_Temat.Text
            Else
                MyDocumentMergeStrona.Subject = IO.Path.GetFileName(ImpositionState.OutputDirectory)
            End If
            If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                MyDocumentMergeStrona.Keywords = Form_Opcje.TextBoxX_Keywords.Text
            Else
                MyDocumentMergeStrona.Keywords = IO.Path.GetFileName(ImpositionState.OutputDirectory)
            End If

            'zapis pliku do podgladu lub PDF na ploterownie
            Dim saveplik As Boolean = False
            If Form_Glowna.sb_PrzetworzPloterownica.Value = True And Form_Glowna.sb_PrzetworzPloterownica.Enabled = True Then saveplik = True
            If Form_Glowna.ChB_GenerujPrevJpg.Value = True Then saveplik = True
            If SettingsExporter.RecentCount = 1 Then saveplik = True
            If (SettingsExporter.IsLandscape = True) Then saveplik = True

            If ((SheetData.SingleSided Or SheetData.SingleSidedMirrored)) And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = False And SettingsExporter.IsDuplexPrint = True Then saveplik = True
            If SheetData.Perfector And SettingsExporter.IsDuplexPrint = True Then saveplik = True
            If saveplik = True Then
                If SettingsExporter.IsMergeEnabled = True Then SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)
                MyDocumentMergeStrona.Pages.Add(ImpositionState.SourcePage)
                ' A failed save closes the form and leaves the loop, but the margin restore after
                ' `Next` still runs.
                If SettingsExporter.SaveDocument(MyDocumentMergeStrona, ImpositionState.OutputDirectory, Form_Glowna.ChB_Optymalizacja.Value) = False Then Me.Close() : Exit For
            End If
            'utworzenie następnego pliku do złączenia - tylko 1 kolor
            If SettingsExporter.IsCollated = True And SettingsExporter.RecentCount > 1 Then
                If SettingsExporter.IsMergeEnabled = True Then SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)
                MyDocumentMerge.Pages.Add(ImpositionState.SourcePage)
            End If
            'zapisujemy podgląd
            If Not SettingsExporter.ErrorLevelSetting = "" Then
                'zapis pliku do podgladu lub PDF na ploterownie
                If Form_Glowna.sb_PrzetworzPloterownica.Value = True And Form_Glowna.sb_PrzetworzPloterownica.Enabled = True Then
                    'przetworz plik ploterowni - tworzy zamienny w programie
                    Dodatkowe_Ploterownica.PrzetworzPlik(ImpositionState.OutputDirectory)
                End If
                ' JPG previews use the folder captured before the output path may have been
                ' redirected to the preview file.
                If Form_Glowna.ChB_GenerujPrevJpg.Value = True And Form_Glowna.ChB_GenerujPrevJpg.Enabled = True Then
                    GenerujPreviewJPG(ImpositionState.OutputDirectory, FolderwPliku)
                End If
            End If
            'sklad do pliku skladek dla arkuszy
            If SettingsExporter.IsDuplexPrint And SettingsExporter.RecentCount > 1 AndAlso ((SheetData.DoubleSided Or SheetData.Mirrored) Or ((SheetData.SingleSided Or SheetData.SingleSidedMirrored) And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = True)) Then
                If i = 1 Then MyDocumentMergeArkusz = New Merger.MergeDocument
                If i = 1 Then
                    If SettingsExporter.IsMergeEnabled = True Then SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)
                    MyDocumentMergeArkusz.Pages.Add(ImpositionState.SourcePage)
                End If
                If i = 2 Then
                    If SettingsExporter.IsMergeEnabled = True Then SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)
                    MyDocumentMergeArkusz.Pages.Add(ImpositionState.SourcePage)
                End If
                If i = 2 Then
                    If SettingsExporter.SaveDocument(MyDocumentMergeArkusz, ImpositionState.TemplateName, Form_Glowna.ChB_Optymalizacja.Value) = False Then Me.Close() : Exit For
                    ' `ProductCode` records the sheet file name only after that file has been
                    ' saved.
                    ImpositionState.ProductCode = ImpositionState.TemplateName
                End If
            End If
        Next

        ' Margins return to their values from the start of the method, undoing every per-side
        ' shift and override made in the loop.
        My.Settings.MarginesLewy = MarginesLewy
        My.Settings.MarginesPrawy = MarginesPrawy
        My.Settings.MarginesGorny = MarginesGorny
        My.Settings.MarginesDolny = MarginesDolny

    End Sub
End Class
End Namespace
