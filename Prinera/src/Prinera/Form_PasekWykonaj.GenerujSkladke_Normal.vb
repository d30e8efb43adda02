' Builds the imposed PDF sheet for one set in normal mode, once for a single-sided job or twice
' (front, then back) for a two-sided one. Each side computes its sheet size and temporarily
' adjusted margins, creates a fresh DynamicPDF page in ImpositionState.SourcePage, and has the
' drawing helpers add marks, mock-ups and the imposed content in a fixed order, since later
' elements are drawn over earlier ones. The page may then get a trim box or, on a perfector back
' side, be rebuilt rotated by 180 degrees. It is then saved as a per-side file, added to a
' collated document or to a two-page duplex document, and passed to the plotter and preview steps.
' The four margins in My.Settings are shared with the helpers, so they are saved first and
' restored on every exit path.
Imports System.IO
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Merger
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    Sub GenerujSkladke_Normal(ByVal Komplet As Integer)

        SettingsExporter.DecorationsEnabled = False
        ImpositionState.IsSplitPages = False

        ImpositionState.ApplyPaperMargins()

        ' Captured after ApplyPaperMargins, so every later restore returns the margins to the
        ' values that call left, not to the values before it.
        Dim MarginesyTMP1 As Single = My.Settings.MarginesLewy
        Dim MarginesyTMP2 As Single = My.Settings.MarginesPrawy
        Dim MarginesyTMP3 As Single = My.Settings.MarginesGorny
        Dim MarginesyTMP4 As Single = My.Settings.MarginesDolny

        ImpositionState.IsRotated = False

        Dim Iteracja As Integer = 0

        ' Two passes when a full duplex mode is chosen, or when the add-even-page option is both
        ' enabled and checked; otherwise only the front is produced.
        If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked = True Or Form_Glowna.ButtonX_DwustronnyPelnyC.Checked = True Then

            Iteracja = 2

        ElseIf Form_Glowna.ChB_Cyfra_DodajParzysta.Enabled = True And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = True Then
            Iteracja = 2

        Else
            Iteracja = 1

        End If

        ' kk = 1 is the front (odd) side and kk = 2 the back (even) side; many branches below
        ' choose offsets and edges by this value.
        For kk = 1 To Iteracja

            ' Advances one step per side, so the caller must size ProgressBarX2.Maximum to count
            ' every side produced.
            ProgressBarX2.Value = ProgressBarX2.Value + 1

            ProgressBarX2.Text = My.Resources.ResourceStrings.txtPlik & StringTable.StringTable.LookupString(40474) & CStr(ProgressBarX2.Value) & "/" & CStr(ProgressBarX2.Maximum) + " [" + My.Resources.ResourceStrings.txtESC + "]"


            ' Integer percent of sides done, rounded by CInt. Example: value 1 of maximum 3 gives
            ' 33.33, shown as 33%; value 3 of maximum 8 gives 37.5, which rounds to the even 38%.
            LabelX1.Text = CStr(CInt(ProgressBarX2.Value / ProgressBarX2.Maximum * 100)) + "%"

            ' In offset mode the sheet size comes straight from Final_HPZ and Final_VPZ;
            ' PaddingTop acts as the width and PaddingLeft as the height, because BoxSzer and
            ' BoxWys are built from them below.
            If Form_Glowna.RB_TrybOffsetowy.Value = True Then

                SettingsExporter.PaddingTop = Form_Glowna.Final_HPZ
                SettingsExporter.PaddingLeft = Form_Glowna.Final_VPZ

            End If


            If Form_Glowna.RB_TrybOffsetowy.Value = True Then

                If Form_Glowna.sb_RozmiarPlyty.Checked = True Or Form_Glowna.sb_RozmiarPapieru.Checked Or Form_Glowna.sb_RozmiarPapieruChwyt.Checked = True Or Form_Glowna.sb_RozmiarMakiety.Checked = True Then

                    ' Shifting the layout adds the shift to the left margin and subtracts it from
                    ' the right, so their sum stays fixed. Example: left 10, right 10 and shift 3
                    ' give 13 and 7. The front uses nud_PNP and the back uses nud_PP.
                    My.Settings.MarginesLewy = MarginesyTMP1
                    My.Settings.MarginesPrawy = MarginesyTMP2

                    ' Odd pass is the front and takes the nud_PNP shift; the even pass below takes
                    ' nud_PP.
                    If kk Mod 2 = 1 Then

                        My.Settings.MarginesLewy = My.Settings.MarginesLewy + CType(Form_PrzesuniecieLP_na_plycie.nud_PNP.Value, Single)
                        My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - CType(Form_PrzesuniecieLP_na_plycie.nud_PNP.Value, Single)

                    End If

                    If kk Mod 2 = 0 Then

                        My.Settings.MarginesLewy = My.Settings.MarginesLewy + CType(Form_PrzesuniecieLP_na_plycie.nud_PP.Value, Single)
                        My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - CType(Form_PrzesuniecieLP_na_plycie.nud_PP.Value, Single)

                    End If

                End If ' If Form_Glowna.sb_RozmiarPlyty.Checked = True Or Form_Glowna.sb_RozmiarPapieru.Checked Or Form_Glowna.sb_RozmiarPapieruChwyt.Checked = True Or Form_Glowna.sb_RozmiarMakiety.Checked = True Then

                ' Same left/right shift for the print-area mode when its ZMB switch is on. Each
                ' block first resets from the saved values, so when several blocks match, the
                ' shift is applied once, not added again. Example: left 10 and PNP 3 give 13 in
                ' the first block, then 10 and again 13 here, not 16. The reset also keeps the
                ' front shift from leaking into the back pass.
                If Form_Glowna.sb_PoleZadruku.Checked = True And Form_Glowna.sb_PoleZadruku_ZMB.Value = True Then

                    My.Settings.MarginesLewy = MarginesyTMP1

                    My.Settings.MarginesPrawy = MarginesyTMP2

                    If kk Mod 2 = 1 Then

                        My.Settings.MarginesLewy = My.Settings.MarginesLewy + CType(Form_PrzesuniecieLP_na_plycie.nud_PNP.Value, Single)
                        My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - CType(Form_PrzesuniecieLP_na_plycie.nud_PNP.Value, Single)

                    End If

                    If kk Mod 2 = 0 Then

                        My.Settings.MarginesLewy = My.Settings.MarginesLewy + CType(Form_PrzesuniecieLP_na_plycie.nud_PP.Value, Single)
                        My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - CType(Form_PrzesuniecieLP_na_plycie.nud_PP.Value, Single)

                    End If


                End If ' If Form_Glowna.sb_PoleZadruku.Checked = True And Form_Glowna.sb_PoleZadruku_ZMB.Value = True Then

                ' Same reset-then-shift for the print-area-with-grip mode, with the same rule that
                ' matching blocks do not add up.
                If Form_Glowna.sb_PoleZadrukuChwyt.Checked = True And Form_Glowna.sb_PoleZadrukuChwyt_ZMB.Value = True Then

                    My.Settings.MarginesLewy = MarginesyTMP1

                    My.Settings.MarginesPrawy = MarginesyTMP2

                    If kk Mod 2 = 1 Then

                        My.Settings.MarginesLewy = My.Settings.MarginesLewy + CType(Form_PrzesuniecieLP_na_plycie.nud_PNP.Value, Single)
                        My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - CType(Form_PrzesuniecieLP_na_plycie.nud_PNP.Value, Single)

                    End If


                    If kk Mod 2 = 0 Then

                        My.Settings.MarginesLewy = My.Settings.MarginesLewy + CType(Form_PrzesuniecieLP_na_plycie.nud_PP.Value, Single)
                        My.Settings.MarginesPrawy = My.Settings.MarginesPrawy - CType(Form_PrzesuniecieLP_na_plycie.nud_PP.Value, Single)

                    End If


                End If ' If Form_Glowna.sb_PoleZadrukuChwyt.Checked = True And Form_Glowna.sb_PoleZadrukuChwyt_ZMB.Value = True Then

            End If ' If Form_Glowna.RB_TrybOffsetowy.Value = True Then


            ' Digital mode: the sheet size either comes from the paper size plus margins, or from
            ' explicit width and height values.
            If Form_Glowna.RB_TrybOffsetowy.Value = False Then


                If Form_Glowna.SB_PZ_CyfraPapier.Value = False Then

                    ' Without an explicit paper size, the sheet is the adjusted paper size plus
                    ' both margins on each axis. Example: PaperWidthAdjust 300 with left 5 and
                    ' right 5 gives a width of 310 before scaling.
                    SettingsExporter.PaddingTop = ImpositionState.PaperWidthAdjust + My.Settings.MarginesPrawy + My.Settings.MarginesLewy
                    SettingsExporter.PaddingLeft = ImpositionState.PaperHeightAdjust + My.Settings.MarginesDolny + My.Settings.MarginesGorny

                End If '                 If Form_Glowna.SB_PZ_CyfraPapier.Value = False Then


                If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then

                    ' An explicit width is used only when greater than zero; a zero value falls
                    ' back to PaperWidthAdjust alone, with no margins added.
                    If Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value > 0 Then

                        SettingsExporter.PaddingTop = CType(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value, Single)

                    Else

                        SettingsExporter.PaddingTop = ImpositionState.PaperWidthAdjust

                    End If

                    ' Same rule for the height: a positive value is used as given, and zero falls
                    ' back to PaperHeightAdjust.
                    If Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value > 0 Then

                        SettingsExporter.PaddingLeft = CType(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value, Single)

                    Else

                        SettingsExporter.PaddingLeft = ImpositionState.PaperHeightAdjust

                    End If

                End If ' If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then


                ' With an explicit paper size, the front margins are replaced by the odd-side
                ' offsets on each axis that has a positive size, and by zero on an axis without
                ' one. This happens after the sheet size is fixed, so it changes the helpers'
                ' positioning, not the page dimensions.
                If kk = 1 Then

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

                    End If ' If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then

                End If ' If kk = 1 Then


                ' The back pass uses the even-side offsets under the same positive-or-zero rule.
                If kk = 2 Then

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

                    End If ' If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then

                End If ' If kk = 2 Then

            End If ' If Form_Glowna.RB_TrybOffsetowy.Value = False Then


            ' Sheet size in page units for this side. Every drawing coordinate below is measured
            ' in the same scaled units.
            Dim BoxSzer As Single = SettingsExporter.PaddingTop * SettingsExporter.UnitScale
            Dim BoxWys As Single = SettingsExporter.PaddingLeft * SettingsExporter.UnitScale


            Dim KOM As Integer

            ' File numbering uses FileCounter when ErrorLevelSetting is the literal "cyfra", and
            ' the set number otherwise; the side number kk is passed as well.
            If SettingsExporter.ErrorLevelSetting = "cyfra" Then
                KOM = SettingsExporter.FileCounter
            Else
                KOM = Komplet
            End If

            Okresl_nazwe_pliku_solo("", "", "", KOM, kk, "")

            ' Read right after the naming call. Katalog is used only by the preview step at the
            ' end of the side.
            Dim Katalog As String = System.IO.Path.GetDirectoryName(ImpositionState.LastErrorCode)


            ' A new per-side document each pass, so the front page is never written into the back
            ' side's file.
            MyDocumentMergeStrona = New MergeDocument

            ' The page is created with a zero margin. The helpers below add their elements to this
            ' shared ImpositionState.SourcePage.
            ImpositionState.SourcePage = New Page(BoxSzer, BoxWys, 0)

            If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithPrimaryArea(ImpositionState.SourcePage)

            Dim CLR3 As ceTe.DynamicPDF.Color
            ' Light CMYK tint (30% yellow, 30% black) for the centre cross drawn just below.
            CLR3 = New CmykColor(0.0F, 0.0F, 0.3F, 0.3F)


            ' The cross is drawn only when all three conditions hold: DecorationsEnabled, digital
            ' mode and an explicit paper size. DecorationsEnabled is cleared at the start of this
            ' method.
            If SettingsExporter.DecorationsEnabled = True And Form_Glowna.SB_PZ_CyfraPapier.Value = True And Form_Glowna.RB_TrybOffsetowy.Value = False Then

                ImpositionState.SourcePage.Elements.Add(New Line(BoxSzer / 2, 0, BoxSzer / 2, BoxWys, 0.5, CLR3))
                ImpositionState.SourcePage.Elements.Add(New Line(0, BoxWys / 2, BoxSzer, BoxWys / 2, 0.5, CLR3))

            End If

            ' Mock-ups not set to the top layer are drawn here, before the content, so the
            ' imposition covers them. The matching block after the marks draws the ones set to the
            ' top layer. The Najwyzej switch selects exactly one of the two places.
            If Form_Opcje.SB_UmiescMakiety.Value = True Then
                If Form_Glowna.RB_TrybOffsetowy.Value = True Then
                    If Form_Glowna.sb_RozmiarMakiety.Checked = True And Form_Glowna.sb_RozmiarMakiety.Enabled = True Then
                        If Form_Glowna.RB_MakietaNajwyzej.Value = False Then
                            RysujMakiete(kk)
                        End If
                    End If

                End If
                If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                    If Form_Glowna.SB_DodajMakieteCyfra.Value = True And Form_Glowna.SB_DodajMakieteCyfra.Enabled = True Then
                        If Form_Glowna.RB_MakietaCyfraNajwyzej.Value = False Then
                            RysujMakiete_cyfra(kk)
                        End If
                    End If
                End If

            End If

            ' Paper axes for digital mode with explicit paper size. Solid 25% grey lines are
            ' shifted from the centre by the side's DI_X/DI_Y values. Example: BoxSzer 800 and
            ' DI_X 2 put the vertical line at 400 + 2 × UnitScale. The dashed 50% lines below
            ' always mark the unshifted centre.
            If Form_Glowna.RB_TrybOffsetowy.Value = False And Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                If Form_Glowna.sb_OsiePapieru.Value = True Then
                    Dim CLR As CmykColor = New CmykColor(0.0F, 0.0F, 0.0F, 0.25F)
                    If kk = 1 Then
                        ImpositionState.SourcePage.Elements.Add(New Line(BoxSzer / 2 + CSng(Form_Glowna.DI_X_Nieparzysta.Value) * SettingsExporter.UnitScale, 0, BoxSzer / 2 + CSng(Form_Glowna.DI_X_Nieparzysta.Value) * SettingsExporter.UnitScale, BoxWys, 0.5, CLR, LineStyle.Solid))
                        ImpositionState.SourcePage.Elements.Add(New Line(0, BoxWys / 2 + CSng(Form_Glowna.DI_Y_Nieparzysta.Value) * SettingsExporter.UnitScale, BoxSzer, BoxWys / 2 + CSng(Form_Glowna.DI_Y_Nieparzysta.Value) * SettingsExporter.UnitScale, 0.5, CLR, LineStyle.Solid))
                    End If
                    If kk = 2 Then
                        ImpositionState.SourcePage.Elements.Add(New Line(BoxSzer / 2 + CSng(Form_Glowna.DI_X_Parzysta.Value) * SettingsExporter.UnitScale, 0, BoxSzer / 2 + CSng(Form_Glowna.DI_X_Parzysta.Value) * SettingsExporter.UnitScale, BoxWys, 0.5, CLR, LineStyle.Solid))
                        ImpositionState.SourcePage.Elements.Add(New Line(0, BoxWys / 2 + CSng(Form_Glowna.DI_Y_Parzysta.Value) * SettingsExporter.UnitScale, BoxSzer, BoxWys / 2 + CSng(Form_Glowna.DI_Y_Parzysta.Value) * SettingsExporter.UnitScale, 0.5, CLR, LineStyle.Solid))
                    End If

                    Dim CLR4 As CmykColor = New CmykColor(0.0F, 0.0F, 0.0F, 0.5F)

                    ImpositionState.SourcePage.Elements.Add(New Line(BoxSzer / 2, 0, BoxSzer / 2, BoxWys, 0.5, CLR4, LineStyle.DashLarge))
                    ImpositionState.SourcePage.Elements.Add(New Line(0, BoxWys / 2, BoxSzer, BoxWys / 2, 0.5, CLR4, LineStyle.DashLarge))

                    RysujPozycjonowanie()
                End If

            End If


            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                RysujPapier()
            End If

            ' Places the imposed content. Everything added after this call is drawn over it, which
            ' is why the over/under variants of the bars and mock-ups are split around it.
            WykonajImpozycje_Normal(kk, Komplet)

            ' Density bars that should sit under the marks are added here. The variant that sits
            ' over them is added after the marks. The external/defined switch picks exactly one
            ' drawing routine.
            If Form_Opcje.SB_PaskiDensytometryczneNad.Value = False And Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True Then
                If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = False Then
                    RysujBrodzikiDefiniowane()
                End If
                If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = True Then
                    RysujBrodzikiZewnetrzne()
                End If
            End If

            ' IsRotated is cleared at the start and can only be set by the calls above. When it is
            ' set, the page is dropped, the margins are restored and the method returns: no later
            ' side or save runs in this call.
            If ImpositionState.IsRotated Then
                ImpositionState.SourcePage = Nothing
                My.Settings.MarginesLewy = MarginesyTMP1
                My.Settings.MarginesPrawy = MarginesyTMP2
                My.Settings.MarginesGorny = MarginesyTMP3
                My.Settings.MarginesDolny = MarginesyTMP4

                Exit Sub
            End If


            ' The vertical strip is drawn only after the rotation check above, so it is never
            ' drawn on a page that check discards.
            If Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = True Then
                RysujPasekPionowy(kk)
            End If

            ' Runs before the registration and crop-mark steps that follow it.
            Oblicz_NajdluzszySpad_NajdluzszyZnacznik()

            RysujPasery()

            RysujZnacznikiBrutto(kk, Komplet)

            RysujZnacznikiNetto(kk, Komplet)


            If Form_Glowna.ButtonX_ZnacznikiOpis.Checked = True Then
                ' The description is prepared from "0", the set number and the side number as
                ' strings. _pageDescription is cleared before DodajOpis adds it to the page.
                PrzygotujOpis(CStr(0), CStr(Komplet), CStr(kk))
                _pageDescription = ""
                DodajOpis()
            End If


            ' Die-cut marks and the second registration set are skipped once processing has been
            ' cancelled; the earlier steps are not guarded by the cancel flag.
            If Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = True And ImpositionState.IsProcessingCanceled = False Then
                RysujZnacznikiWycinki(kk)
            End If

            If Form_Glowna.ButtonX_ZnacznikiPasery2.Checked = True And ImpositionState.IsProcessingCanceled = False Then
                RysujPasery2()
            End If

            If Form_Opcje.SB_PaskiDensytometryczneNad.Value = True And Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True Then
                If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = False Then
                    RysujBrodzikiDefiniowane()
                End If
                If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = True Then
                    RysujBrodzikiZewnetrzne()
                End If
            End If

            If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                If Form_Glowna.ButtonX_ZnacznikiWycinarek.Checked = True Then
                    ' Cutter marks (digital mode only). When they are not drawn on both sides,
                    ' they appear only on the front, on the edge picked by KeyPoint.
                    If Znaczniki_UCHIDA.UCHIDA_SB_RysujNaObuStronachArkusza(SettingsExporter.ConfigRevision) = False And kk = 1 Then
                        If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemTop.Symbol Then
                            RysujZnacznikUchida("top")
                        End If
                        If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemLeft.Symbol Then
                            RysujZnacznikUchida("left")
                        End If
                        If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemBottom.Symbol Then
                            RysujZnacznikUchida("bottom")
                        End If
                        If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemRight.Symbol Then
                            RysujZnacznikUchida("right")
                        End If
                    End If

                    ' When they are drawn on both sides, the back uses the opposite edge: top and
                    ' bottom swap, and left and right swap, so the marks line up on the edge
                    ' chosen for the front.
                    If Znaczniki_UCHIDA.UCHIDA_SB_RysujNaObuStronachArkusza(SettingsExporter.ConfigRevision) = True Then
                        If kk = 1 Then
                            If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemTop.Symbol Then
                                RysujZnacznikUchida("top")
                            End If
                            If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemLeft.Symbol Then
                                RysujZnacznikUchida("left")
                            End If
                            If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemBottom.Symbol Then
                                RysujZnacznikUchida("bottom")
                            End If
                            If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemRight.Symbol Then
                                RysujZnacznikUchida("right")
                            End If
                        End If
                        If kk = 2 Then
                            If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemTop.Symbol Then
                                RysujZnacznikUchida("bottom")
                            End If
                            If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemLeft.Symbol Then
                                RysujZnacznikUchida("right")
                            End If
                            If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemBottom.Symbol Then
                                RysujZnacznikUchida("top")
                            End If
                            If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemRight.Symbol Then
                                RysujZnacznikUchida("left")
                            End If
                        End If
                    End If

                End If
            End If


            ' Top-layer mock-ups are drawn last among the layout elements, over the content and
            ' the marks.
            If Form_Opcje.SB_UmiescMakiety.Value = True Then
                If Form_Glowna.RB_TrybOffsetowy.Value = True Then
                    If Form_Glowna.sb_RozmiarMakiety.Checked = True And Form_Glowna.sb_RozmiarMakiety.Enabled = True Then
                        If Form_Glowna.RB_MakietaNajwyzej.Value = True Then
                            RysujMakiete(kk)
                        End If
                    End If

                End If
                If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                    If Form_Glowna.SB_DodajMakieteCyfra.Value = True And Form_Glowna.SB_DodajMakieteCyfra.Enabled = True Then
                        If Form_Glowna.RB_MakietaCyfraNajwyzej.Value = True Then
                            RysujMakiete_cyfra(kk)
                        End If
                    End If
                End If

            End If

            RysujZnacznikiMarkiBocznej(kk)

            RysujZnacznikiUniwersalne(kk)

            RysujPasekPoziomy(ImpositionState.SourcePage)


            ' Dimensions are captured before any trim box is set; both the trim-box branch and the
            ' perfector branch build their new dimensions from this copy.
            Dim MyPageDimensions As ceTe.DynamicPDF.PageDimensions = ImpositionState.SourcePage.Dimensions

            ' Must run before the trim box, which reads the Min*Limit values this call sets for
            ' the current side.
            SettingsExporter.ComputeLimitsFromSheet(kk)


            ' Trim box in page units, inset from each edge by the margin plus offset plus limit.
            ' Example: BoxWys 1000, with bottom terms summing to 10 and top terms to 20 at scale
            ' 1, gives Top 10 and Bottom 980.
            If Form_Glowna.SB_DodajTrimBox.Value = True Then

                Dim MyNewPageDimensions As ceTe.DynamicPDF.ExtendedPageDimensions = New ceTe.DynamicPDF.ExtendedPageDimensions(MyPageDimensions.Edge, MyPageDimensions.Body)
                MyNewPageDimensions.TopMargin = 0
                MyNewPageDimensions.BottomMargin = 0
                MyNewPageDimensions.LeftMargin = 0
                MyNewPageDimensions.RightMargin = 0

                MyNewPageDimensions.TrimBox.Top = (My.Settings.MarginesDolny + ImpositionState.ComputedBaseOffset + SettingsExporter.MinBottomLimit) * SettingsExporter.UnitScale
                MyNewPageDimensions.TrimBox.Bottom = BoxWys - (My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop + SettingsExporter.MinTopLimit) * SettingsExporter.UnitScale

                MyNewPageDimensions.TrimBox.Left = (My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + SettingsExporter.MinLeftLimit) * SettingsExporter.UnitScale
                MyNewPageDimensions.TrimBox.Right = BoxSzer - (My.Settings.MarginesPrawy + ImpositionState.CropOffsetLeft + SettingsExporter.MinRightLimit) * SettingsExporter.UnitScale

                ImpositionState.SourcePage.Dimensions = MyNewPageDimensions

            End If 'If Form_Glowna.SB_DodajTrimBox.Value = True Then


            ' Perfector back side: the finished page is written to a temporary PDF and re-imported
            ' rotated by 180 degrees. A name with random suffixes is drawn again until no file
            ' with that name exists.
            If Form_Glowna.SB_Perfector.Value = True And kk = 2 Then

                Dim dpdf As Document = New Document

                dpdf.Pages.Add(ImpositionState.SourcePage)

                Dim pliknaz As String = SettingsExporter.BasePath & "_perfector" & CType(Rnd(10), String) & CType(Rnd(10), String) & CType(Rnd(10), String) & ".pdf"

                While File.Exists(pliknaz)

                    pliknaz = SettingsExporter.BasePath & "_perfector" & CType(Rnd(10), String) & CType(Rnd(10), String) & CType(Rnd(10), String) & ".pdf"

                End While
                dpdf.Draw(pliknaz)

                Dim PdfPage1 As Merger.PdfPage = (New Merger.PdfDocument(pliknaz)).GetPage(1)

                ' The crop and trim boxes below are read from SettingsExporter.CurrentPage after
                ' this measurement of page 1 of the temporary file.
                SettingsExporter.TryMeasureFilePage(pliknaz, 1, True)


                Dim MyNewPageDimensions As ceTe.DynamicPDF.ExtendedPageDimensions = New ceTe.DynamicPDF.ExtendedPageDimensions(MyPageDimensions.Edge, MyPageDimensions.Body)
                MyNewPageDimensions.TopMargin = 0
                MyNewPageDimensions.BottomMargin = 0
                MyNewPageDimensions.LeftMargin = 0
                MyNewPageDimensions.RightMargin = 0

                MyNewPageDimensions.CropBox.Width = SettingsExporter.CurrentPage.CropBox.Width
                MyNewPageDimensions.CropBox.Height = SettingsExporter.CurrentPage.CropBox.Height

                ' Boxes are mirrored for the 180-degree turn: new top = body height − old top −
                ' height. Example: body height 1000, crop top 50 and height 800 give top 150 and
                ' bottom 950. Left and right use the body width in the same way.
                MyNewPageDimensions.CropBox.Top = MyNewPageDimensions.Body.Height - SettingsExporter.CurrentPage.CropBox.Top - SettingsExporter.CurrentPage.CropBox.Height
                MyNewPageDimensions.CropBox.Bottom = MyNewPageDimensions.CropBox.Top + SettingsExporter.CurrentPage.CropBox.Height


                MyNewPageDimensions.CropBox.Left = MyNewPageDimensions.Body.Width - SettingsExporter.CurrentPage.CropBox.Left - SettingsExporter.CurrentPage.CropBox.Width
                MyNewPageDimensions.CropBox.Right = MyNewPageDimensions.CropBox.Left + SettingsExporter.CurrentPage.CropBox.Width

                MyNewPageDimensions.TrimBox.Width = SettingsExporter.CurrentPage.TrimBox.Width
                MyNewPageDimensions.TrimBox.Height = SettingsExporter.CurrentPage.TrimBox.Height

                MyNewPageDimensions.TrimBox.Top = MyNewPageDimensions.Body.Height - SettingsExporter.CurrentPage.TrimBox.Top - SettingsExporter.CurrentPage.TrimBox.Height
                MyNewPageDimensions.TrimBox.Bottom = MyNewPageDimensions.TrimBox.Top + SettingsExporter.CurrentPage.TrimBox.Height

                MyNewPageDimensions.TrimBox.Left = MyNewPageDimensions.Body.Width - SettingsExporter.CurrentPage.TrimBox.Left - SettingsExporter.CurrentPage.TrimBox.Width
                MyNewPageDimensions.TrimBox.Right = MyNewPageDimensions.TrimBox.Left + SettingsExporter.CurrentPage.TrimBox.Width


                ' The imported page is rotated 180 degrees and placed at (width, height), so the
                ' turned content lands back inside a page of the same size.
                Dim iImage As New Merger.ImportedPageArea(PdfPage1, 0, 0.0F, 1.0F)
                iImage.Angle = 180.0F
                iImage.X = iImage.Width
                iImage.Y = iImage.Height

                ImpositionState.SourcePage = New Page(iImage.Width, iImage.Height, 0)
                ImpositionState.SourcePage.Dimensions = MyNewPageDimensions
                ImpositionState.SourcePage.Elements.Add(iImage)


            End If ' If Form_Glowna.SB_Perfector.Value = True And kk = 2 Then

            MyDocumentMergeStrona.Producer = SettingsExporter.ProducerName
            MyDocumentMergeStrona.Creator = SettingsExporter.CreatorName

            ' Each metadata field falls back to the last path segment of OutputDirectory when its
            ' text box is empty.
            If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                MyDocumentMergeStrona.Title = Form_Opcje.TextBoxX_Tytul.Text
            Else
                MyDocumentMergeStrona.Title = System.IO.Path.GetFileName(ImpositionState.OutputDirectory)
            End If

            If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                MyDocumentMergeStrona.Author = Form_Opcje.TextBoxX_Autor.Text
            Else
                MyDocumentMergeStrona.Author = System.IO.Path.GetFileName(ImpositionState.OutputDirectory)
            End If

            If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                MyDocumentMergeStrona.Subject = Form_Opcje.TextBoxX_Temat.Text
            Else
                MyDocumentMergeStrona.Subject = System.IO.Path.GetFileName(ImpositionState.OutputDirectory)
            End If

            If Form_Opcje.TextBoxX_Keywords.Text <> "" Then

                MyDocumentMergeStrona.Keywords = Form_Opcje.TextBoxX_Keywords.Text

            Else
                MyDocumentMergeStrona.Keywords = System.IO.Path.GetFileName(ImpositionState.OutputDirectory)

            End If


            ' A per-side file is written if any one of these holds: plotter processing enabled,
            ' JPG preview, a single recent item, landscape, or duplex output in a single-sided or
            ' partial-duplex mode without the added even page.
            Dim czyGenerowacPlikStrona As Boolean = False

            If Form_Glowna.sb_PrzetworzPloterownica.Value = True And Form_Glowna.sb_PrzetworzPloterownica.Enabled Then

                czyGenerowacPlikStrona = True

            End If

            If Form_Glowna.ChB_GenerujPrevJpg.Value = True Then

                czyGenerowacPlikStrona = True

            End If

            If SettingsExporter.RecentCount = 1 Then

                czyGenerowacPlikStrona = True
            End If

            If SettingsExporter.IsLandscape = True Then

                czyGenerowacPlikStrona = True

            End If

            ' The two partial-duplex buttons are combined with Or before the comparison to True.
            If (Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked Or Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked) = True Then
                If Form_Glowna.ChB_Cyfra_DodajParzysta.Value = False Then
                    If SettingsExporter.IsDuplexPrint Then
                        czyGenerowacPlikStrona = True
                    End If
                End If
            End If

            If Form_Glowna.ButtonX_Jednostronny.Checked = True Then
                If SettingsExporter.IsDuplexPrint Then
                    czyGenerowacPlikStrona = True
                End If
            End If

            ' Saving returns False on failure. In that case the form is closed and the side loop is
            ' left; the margins are restored after it.
            If czyGenerowacPlikStrona = True Then

                If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)

                MyDocumentMergeStrona.Pages.Add(ImpositionState.SourcePage)

                If Not SettingsExporter.SaveDocument(MyDocumentMergeStrona, ImpositionState.OutputDirectory, Form_Glowna.ChB_Optymalizacja.Value) Then

                    Me.Close()
                    Exit For

                End If

            End If

            ' For collated output with more than one recent item, the page is only appended to
            ' MyDocumentMerge; this method does not save that document.
            If SettingsExporter.IsCollated = True And SettingsExporter.RecentCount > 1 Then

                If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)

                MyDocumentMerge.Pages.Add(ImpositionState.SourcePage)


            End If


            ' Duplex sheet document: it is created on the front pass, receives one page per side,
            ' and is saved to TemplateName only on the back pass. It therefore depends on both
            ' passes running. The mode test repeats the one that set Iteracja to 2.
            If SettingsExporter.IsDuplexPrint = True And SettingsExporter.RecentCount > 1 Then


                If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked = True Or Form_Glowna.ButtonX_DwustronnyPelnyC.Checked = True Or ((Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked = True Or Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked = True) And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = True) Then


                    If kk = 1 Then

                        MyDocumentMergeArkusz = New MergeDocument

                    End If

                    If kk = 1 Then
                        If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)

                        MyDocumentMergeArkusz.Pages.Add(ImpositionState.SourcePage)
                    End If

                    If kk = 2 Then
                        If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)

                        MyDocumentMergeArkusz.Pages.Add(ImpositionState.SourcePage)
                    End If

                    If kk = 2 Then
                        If Not SettingsExporter.SaveDocument(MyDocumentMergeArkusz, ImpositionState.TemplateName, Form_Glowna.ChB_Optymalizacja.Value) Then

                            Me.Close()
                            Exit For

                        End If

                        ' ProductCode is set to the duplex file's name only when that save
                        ' succeeds.
                        ImpositionState.ProductCode = ImpositionState.TemplateName

                    End If

                End If

            End If

            ' Post-processing runs only when a per-side file was written and ErrorLevelSetting
            ' differs from the looked-up table string.
            If czyGenerowacPlikStrona = True Then

                If SettingsExporter.ErrorLevelSetting <> StringTable.StringTable.LookupString(111862) Then

                    If Form_Glowna.sb_PrzetworzPloterownica.Value = True And Form_Glowna.sb_PrzetworzPloterownica.Enabled Then

                        Dodatkowe_Ploterownica.PrzetworzPlik(ImpositionState.OutputDirectory)

                    End If


                    If Form_Glowna.ChB_GenerujPrevJpg.Value = True And Form_Glowna.ChB_GenerujPrevJpg.Enabled Then
                        GenerujPreviewJPG(ImpositionState.OutputDirectory, Katalog)

                    End If

                End If
            End If

        Next

        ' Restores the margins captured at the start. This is reached after a normal finish and
        ' after Exit For on a failed save; the rotation exit restores them itself.
        My.Settings.MarginesLewy = MarginesyTMP1
        My.Settings.MarginesPrawy = MarginesyTMP2
        My.Settings.MarginesGorny = MarginesyTMP3
        My.Settings.MarginesDolny = MarginesyTMP4

    End Sub

End Class
End Namespace
