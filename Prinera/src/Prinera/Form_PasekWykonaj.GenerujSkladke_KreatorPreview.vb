' Builds the wizard's preview PDF, one page per pass, with one or two passes, each written through
' DynamicPDF either to a file or to a stream from Form_Glowna. GenerujSkladke_KreatorPreview sizes
' the page and reworks the four My.Settings margins for the current pass, creates
' ImpositionState.SourcePage, then calls the drawing and imposition routines of this partial class
' in a fixed order, adding its own rectangles, lines and labels between them. The pass number zab,
' the fields korektaH_prev_plyta and korektaV_prev_plyta, SettingsExporter.PaddingTop/PaddingLeft
' and the margins are the state those steps share. Because the margins are stored in My.Settings,
' they are saved at entry and written back before each Exit Sub and at the normal end.
Imports System.IO
Imports ceTe.DynamicPDF
Imports App.Geometry
Imports KeyHandling
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs zab from 1 up to the pass count. Each pass builds a fresh Document holding one page of
    ''' size x by y and outputs it before the next pass starts, so the first pass's output is
    ''' already complete if the second pass ends the method early.
    ''' </summary>
    Public Sub GenerujSkladke_KreatorPreview()

        ' Set back to the default cursor only by the method's last statement.
        Cursor.Current = Cursors.WaitCursor


        ' Both flags are cleared before any pass. IsRotated is tested right after
        ' WykonajImpozycje_Kreator, so a True there was set during this run and not left over from
        ' an earlier call.
        ImpositionState.IsSplitPages = False
        ' Snapshot of the user's margins. Each pass overwrites the My.Settings margins in place,
        ' so these copies are the only record of the original values; every pass starts from them
        ' and every exit writes them back.
        Dim Zmarginesy_L As Single = My.Settings.MarginesLewy
        Dim Zmarginesy_P As Single = My.Settings.MarginesPrawy
        Dim Zmarginesy_G As Single = My.Settings.MarginesGorny
        Dim Zmarginesy_D As Single = My.Settings.MarginesDolny

        ImpositionState.IsRotated = False

        Dim zabwykozaramliczbeplyt As Integer = 1
        Dim zab As Integer = 1

        ' Set to 1 once per call, ahead of all passes.
        SettingsExporter.MergeCount = 1

        ' Pass count: DoubleSided or Mirrored asks for two passes, but SwapToPage, ColumnPrinter
        ' or HorizontalRollColumn force it back to one because they are checked afterwards.
        ' Example: DoubleSided and ColumnPrinter both set gives a single pass.
        If SheetData.DoubleSided Or SheetData.Mirrored Then
            zabwykozaramliczbeplyt = 2
        End If

        If SheetData.SwapToPage = True Then
            zabwykozaramliczbeplyt = 1
        End If

        If SheetData.ColumnPrinter = True Or SheetData.HorizontalRollColumn = True Then
            zabwykozaramliczbeplyt = 1
        End If

        ' ile stays fixed for the loop while zab counts passes. zab chooses the nud_PNP or nud_PP
        ' shift, the Odd or Even offsets, the preview file name and the output stream.
        Dim ile As Integer = zabwykozaramliczbeplyt
        zab = 1


        ' With none of DoubleSided, Mirrored, SwapToPage, ColumnPrinter or HorizontalRollColumn
        ' set, ile stays 1 and this loop body runs a single pass.
        Do While zab <= ile
            ' Each pass starts from the saved margins, so the second pass's adjustments apply to
            ' the user's values rather than on top of the first pass's.
            My.Settings.MarginesLewy = Zmarginesy_L
            My.Settings.MarginesPrawy = Zmarginesy_P
            My.Settings.MarginesGorny = Zmarginesy_G
            My.Settings.MarginesDolny = Zmarginesy_D

            If Form_Glowna.RB_TrybOffsetowy.Value = True Then

                ' With sb_PokazujArkusz off, the page is exactly the paper adjust size with no
                ' margins. The correction fields are zeroed too, because they are class fields
                ' that would otherwise keep values from an earlier call.
                If Form_Glowna.sb_PokazujArkusz.Value = False Then
                    ' PaddingTop receives a width and PaddingLeft a height. In this method they
                    ' serve as the page width and height, and are multiplied by UnitScale into x
                    ' and y further down.
                    SettingsExporter.PaddingTop = ImpositionState.PaperWidthAdjust
                    SettingsExporter.PaddingLeft = ImpositionState.PaperHeightAdjust
                    My.Settings.MarginesLewy = 0
                    My.Settings.MarginesPrawy = 0
                    My.Settings.MarginesDolny = 0
                    My.Settings.MarginesGorny = 0
                    korektaH_prev_plyta = 0
                    korektaV_prev_plyta = 0

                Else

                    ' Exactly one of these two blocks runs. The page takes the NUD_RPlyty size
                    ' when sb_RozmiarMakiety is unchecked, and Final_HPZ by Final_VPZ otherwise.
                    If Form_Glowna.sb_RozmiarMakiety.Checked = False Then
                        SettingsExporter.PaddingTop = CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value)
                        SettingsExporter.PaddingLeft = CSng(Form_Glowna.NUD_RPlyty_Wys_I.Value)
                    End If
                    If Form_Glowna.sb_RozmiarMakiety.Checked = True Then
                        SettingsExporter.PaddingTop = Form_Glowna.Final_HPZ
                        SettingsExporter.PaddingLeft = Form_Glowna.Final_VPZ

                    End If
                    ' The horizontal correction is half of the width left over after the paper
                    ' adjust width and both side margins, and it is added to both sides. The
                    ' vertical correction takes the whole leftover height. Example: page width
                    ' 1030, adjust 1000 and margins 5 and 5 give (1030-1000-5-5)/2 = 10; page
                    ' height 800, adjust 700, top 20 and bottom 30 give 50.
                    korektaH_prev_plyta = (SettingsExporter.PaddingTop - ImpositionState.PaperWidthAdjust - My.Settings.MarginesPrawy - My.Settings.MarginesLewy) / 2
                    korektaV_prev_plyta = SettingsExporter.PaddingLeft - ImpositionState.PaperHeightAdjust - My.Settings.MarginesGorny - My.Settings.MarginesDolny

                    ' With sb_PoleZadruku checked, the NUD_MarginesDolny_I value is taken off the
                    ' vertical correction, and with sb_PoleZadruku_ZMB also on it is taken off a
                    ' second time. Example: 50 with a value of 15 becomes 35, or 20 with both
                    ' switches on.
                    If Form_Glowna.sb_PoleZadruku.Checked = True Then
                        korektaV_prev_plyta -= CSng(Form_Glowna.NUD_MarginesDolny_I.Value)
                    End If

                    If Form_Glowna.sb_PoleZadruku.Checked = True And Form_Glowna.sb_PoleZadruku_ZMB.Value = True Then
                        korektaV_prev_plyta -= CSng(Form_Glowna.NUD_MarginesDolny_I.Value)
                    End If

                    If zab = 1 Then

                        ' The left/right shift is added on the left and taken off on the right, so
                        ' the sum of the two margins does not change. Example: shift 3 turns 10/10
                        ' into 13/7. Plate 1 reads nud_PNP and plate 2 reads nud_PP.
                        My.Settings.MarginesLewy = My.Settings.MarginesLewy + korektaH_prev_plyta + CSng(Form_PrzesuniecieLP_na_plycie.nud_PNP.Value)
                        My.Settings.MarginesPrawy = My.Settings.MarginesPrawy + korektaH_prev_plyta - CSng(Form_PrzesuniecieLP_na_plycie.nud_PNP.Value)
                        ' Only the top margin grows by the vertical correction; the bottom margin
                        ' keeps its value.
                        My.Settings.MarginesGorny += korektaV_prev_plyta
                    End If

                    If zab = 2 Then

                        My.Settings.MarginesLewy = My.Settings.MarginesLewy + korektaH_prev_plyta + CSng(Form_PrzesuniecieLP_na_plycie.nud_PP.Value)
                        My.Settings.MarginesPrawy = My.Settings.MarginesPrawy + korektaH_prev_plyta - CSng(Form_PrzesuniecieLP_na_plycie.nud_PP.Value)
                        My.Settings.MarginesGorny += korektaV_prev_plyta
                    End If

                End If

            End If

            ' When RB_TrybOffsetowy is not set, the page size and margins come from the digital
            ' settings instead, and the correction fields are not recomputed.
            If Form_Glowna.RB_TrybOffsetowy.Value = False Then

                ' Without SB_PZ_CyfraPapier, the page is the paper adjust size plus both margins
                ' on each axis. Example: adjust width 1000 with left and right margins of 10 each
                ' gives 1020.
                If Form_Glowna.SB_PZ_CyfraPapier.Value = False Then
                    SettingsExporter.PaddingTop = ImpositionState.PaperWidthAdjust + My.Settings.MarginesPrawy + My.Settings.MarginesLewy
                    SettingsExporter.PaddingLeft = ImpositionState.PaperHeightAdjust + My.Settings.MarginesDolny + My.Settings.MarginesGorny
                End If

                ' With SB_PZ_CyfraPapier, each axis is handled on its own. A NUD_RPapieru_*_Cyfra
                ' value above zero sets that side of the page, and zero or less falls back to the
                ' paper adjust size.
                If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                    If Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value > 0 Then
                        SettingsExporter.PaddingTop = CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value)
                    Else
                        SettingsExporter.PaddingTop = ImpositionState.PaperWidthAdjust
                    End If

                    If Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value > 0 Then
                        SettingsExporter.PaddingLeft = CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value)
                    Else
                        SettingsExporter.PaddingLeft = ImpositionState.PaperHeightAdjust
                    End If
                End If

                ' Pass 1 takes the Odd offsets from SettingsExporter as margins, and an axis whose
                ' custom size is not above zero gets zero margins instead. Without
                ' SB_PZ_CyfraPapier the margins stay at the user's values.
                If zab = 1 Then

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

                ' Pass 2 follows the same rules with the Even offsets.
                If zab = 2 Then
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


            ' Page width and height in output units. Every other size drawn by this method is
            ' scaled by the same UnitScale so that it lines up with this page.
            Dim x As Single = CSng(SettingsExporter.PaddingTop * SettingsExporter.UnitScale)
            Dim y As Single = CSng(SettingsExporter.PaddingLeft * SettingsExporter.UnitScale)

            ' The preview file name embeds the pass number, so the two passes write different
            ' files. OutputDirectory holds this full path, which SaveDocument uses and the error
            ' message shows.
            Form_Glowna.aktualny_preview = SettingsExporter.BasePath & StringTable.StringTable.LookupString(111626) & zab & StringTable.StringTable.LookupString(111658)
            ImpositionState.OutputDirectory = Form_Glowna.aktualny_preview

            ' A new Document per pass holds only this pass's page. ImpositionState.SourcePage is
            ' created next and receives the elements added below until it is put into this
            ' document.
            Dim document1 As New Document()
            'PAGE

            ImpositionState.SourcePage = New Page(x, y, 0)

            ' CMYK components run from 0 to 1. By their use below, clrtakeothis outlines the
            ' Final_HPZ by Final_VPZ areas, clrtexts draws centre lines and one paper rectangle,
            ' clrText and clrtext2 draw the NUD_RPlyty rectangle and the bottom-margin line and
            ' label, and clrBlack and clrBlack2 draw the paper rectangles and fills.
            Dim clrtakeothis As New CmykColor(0, 1, 1, 0.1F)
            Dim clrtexts As New CmykColor(0, 0, 0.3F, 0.3F)

            Dim clrText As New CmykColor(0.73F, 0, 0.24F, 0)
            Dim clrtext2 As New CmykColor(0.73F, 0, 0.24F, 0.1F)

            Dim clrBlack As New CmykColor(0, 0, 0.05F, 0)
            Dim clrBlack2 As New CmykColor(0, 0, 0.05F, 0.07F)

            ' Drawn only in the digital branch with SB_PZ_CyfraPapier. The whole page is filled
            ' with clrBlack and crossed by centre lines. Example: x 600 and y 400 put the lines at
            ' 300 and 200.
            If SettingsExporter.DecorationsEnabled = True And Form_Glowna.SB_PZ_CyfraPapier.Value = True And Form_Glowna.RB_TrybOffsetowy.Value = False Then
                ImpositionState.SourcePage.Elements.Add(New PageElements.Rectangle(0, 0, x, y, 0, clrBlack))

                ImpositionState.SourcePage.Elements.Add(New PageElements.Line(x / 2, 0, x / 2, y, 0.5F, clrtexts))
                ImpositionState.SourcePage.Elements.Add(New PageElements.Line(0, y / 2, x, y / 2, 0.5F, clrtexts))
            End If

            ' Called once per pass, after that pass's margins and SourcePage exist.
            ObliczRozmiaryUzytkow_Kreator()

            ' Elements are painted in the order they are added. Drawing here, before the
            ' imposition, places the RysujMakiete output under everything added later; with
            ' RB_MakietaNajwyzej set, it is drawn near the end instead.
            If Form_Glowna.RB_TrybOffsetowy.Value = True Then
                If Form_Glowna.sb_RozmiarMakiety.Checked = True Then
                    If Form_Glowna.RB_MakietaNajwyzej.Value = False Then
                        RysujMakiete(zab)
                    End If
                End If
            End If

            ' The same placement rule applies to RysujMakiete_cyfra, keyed on
            ' RB_MakietaCyfraNajwyzej.
            If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                If Form_Glowna.SB_DodajMakieteCyfra.Value = True Then
                    If Form_Glowna.RB_MakietaCyfraNajwyzej.Value = False Then
                        RysujMakiete_cyfra(zab)
                    End If
                End If
            End If

            ' Sheet overlay, drawn when RB_TrybOffsetowy and sb_PokazujArkusz are both set:
            ' NUD_RPlyty and NUD_RPapieru rectangles, centre lines, the bottom-margin line and the
            ' Final_HPZ outlines.
            If Form_Glowna.RB_TrybOffsetowy.Value = True And Form_Glowna.sb_PokazujArkusz.Value = True Then


                ' Without sb_RozmiarMakiety, the NUD_RPlyty rectangle sits at the page origin and
                ' the NUD_RPapieru rectangle is centred across it. Its top is the RPlyty height
                ' minus the RPapieru height minus NUD_MarginesDolny_I plus NUD_Lapki_I. Example:
                ' 1030 by 800 and 1000 by 700, with 20 and 10, place it at 15, 90.
                If Form_Glowna.sb_RozmiarMakiety.Checked = False Then
                    ImpositionState.SourcePage.Elements.Add(New PageElements.Rectangle(0, 0, CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value * SettingsExporter.UnitScale),
                        CSng(Form_Glowna.NUD_RPlyty_Wys_I.Value * SettingsExporter.UnitScale), 0, clrText))

                    ImpositionState.SourcePage.Elements.Add(New PageElements.Rectangle(CSng((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * SettingsExporter.UnitScale, CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) * SettingsExporter.UnitScale),
                    CSng(Form_Glowna.NUD_RPapieru_Szer_I.Value * SettingsExporter.UnitScale),
                    CSng(Form_Glowna.NUD_RPapieru_Wys_I.Value * SettingsExporter.UnitScale), 0, clrBlack))
                    ' The NUD_Lapki_I band is the bottom strip of the paper rectangle. Its top
                    ' works out to the RPlyty height minus NUD_MarginesDolny_I, since Lapki is
                    ' subtracted and then added back; with the example values it spans 780 to 790.
                    If Form_Glowna.NUD_Lapki_I.Value > 0 Then

                        ImpositionState.SourcePage.Elements.Add(New PageElements.Rectangle(CSng((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * SettingsExporter.UnitScale, CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_Lapki_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) * SettingsExporter.UnitScale),
                        CSng(Form_Glowna.NUD_RPapieru_Szer_I.Value * SettingsExporter.UnitScale),
                        CSng(Form_Glowna.NUD_Lapki_I.Value * SettingsExporter.UnitScale), 0, clrBlack2))
                    End If

                    If Form_Glowna.NUD_Lapki_I.Value > 0 Then


                        ' The label text is the NUD_Lapki_I value followed by a looked-up string,
                        ' centred in the same box as the band.
                        ImpositionState.SourcePage.Elements.Add(New PageElements.Label(Form_Glowna.NUD_Lapki_I.Value & StringTable.StringTable.LookupString(43414),
                            CSng((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * SettingsExporter.UnitScale,
                            CSng(Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_Lapki_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) * SettingsExporter.UnitScale,
                            CSng(Form_Glowna.NUD_RPapieru_Szer_I.Value) * SettingsExporter.UnitScale,
                            CSng(Form_Glowna.NUD_Lapki_I.Value) * SettingsExporter.UnitScale,
                            Form_Glowna.MyFontBoldH, 14, TextAlign.Center, clrBlack))
                    End If

                    ' Two centre lines, 0.5 wide. The vertical one sits at half the RPlyty width
                    ' and spans the paper rectangle's height; the horizontal one sits at half the
                    ' paper height and spans its width.
                    ImpositionState.SourcePage.Elements.Add(New PageElements.Line(CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value / 2) * SettingsExporter.UnitScale, CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) * SettingsExporter.UnitScale),
                    CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value / 2) * SettingsExporter.UnitScale, CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) * SettingsExporter.UnitScale), 0.5F, clrtexts))
                    ImpositionState.SourcePage.Elements.Add(New PageElements.Line(CSng((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * SettingsExporter.UnitScale, CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value + (Form_Glowna.NUD_RPapieru_Wys_I.Value / 2)) * SettingsExporter.UnitScale),
                     CSng((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2 + Form_Glowna.NUD_RPapieru_Szer_I.Value) * SettingsExporter.UnitScale, CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value + (Form_Glowna.NUD_RPapieru_Wys_I.Value / 2)) * SettingsExporter.UnitScale), 0.5F, clrtexts))

                    ' A line across the full RPlyty width at the RPlyty height minus
                    ' NUD_MarginesDolny_I, together with a label showing that value, is drawn only
                    ' when the value is above zero.
                    If Form_Glowna.NUD_MarginesDolny_I.Value > 0 Then

                        ImpositionState.SourcePage.Elements.Add(New PageElements.Line(0, CSng(Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value) * SettingsExporter.UnitScale, CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value) * SettingsExporter.UnitScale, CSng(Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value) * SettingsExporter.UnitScale, 0.5F, clrtext2))
                    End If

                    If Form_Glowna.NUD_MarginesDolny_I.Value > 0 Then

                        ImpositionState.SourcePage.Elements.Add(New PageElements.Label(Form_Glowna.NUD_MarginesDolny_I.Value & StringTable.StringTable.LookupString(43414), 0,
                        CSng(Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value) * SettingsExporter.UnitScale, CSng(Form_Glowna.NUD_RPapieru_Szer_I.Value) * SettingsExporter.UnitScale,
                        CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value) * SettingsExporter.UnitScale, Form_Glowna.MyFontBoldH, 14, TextAlign.Center, clrtext2))
                    End If

                    ' Outline of the Final_HPZ by Final_VPZ area at the correction offsets. Both
                    ' pass branches draw the same rectangle, since neither applies the nud_PNP or
                    ' nud_PP shift.
                    If Form_Glowna.sb_RozmiarPlyty.Checked = True Or
                        Form_Glowna.sb_RozmiarPapieru.Checked = True Or
                        Form_Glowna.sb_RozmiarPapieruChwyt.Checked = True Or
                        Form_Glowna.sb_RozmiarMakiety.Checked = True Then


                        If zab = 1 Then


                            ImpositionState.SourcePage.Elements.Add(New PageElements.Rectangle(CSng(korektaH_prev_plyta * SettingsExporter.UnitScale),
                                             CSng(korektaV_prev_plyta * SettingsExporter.UnitScale),
                                             CSng(Form_Glowna.Final_HPZ * SettingsExporter.UnitScale),
                                             CSng(Form_Glowna.Final_VPZ * SettingsExporter.UnitScale),
                                             clrtakeothis, CSng(0.5 * SettingsExporter.UnitScale), LineStyle.Solid))
                        End If
                        If zab = 2 Then
                            ImpositionState.SourcePage.Elements.Add(New PageElements.Rectangle(CSng(korektaH_prev_plyta * SettingsExporter.UnitScale),
                                             CSng(korektaV_prev_plyta * SettingsExporter.UnitScale),
                                             CSng(Form_Glowna.Final_HPZ * SettingsExporter.UnitScale),
                                             CSng(Form_Glowna.Final_VPZ * SettingsExporter.UnitScale),
                                             clrtakeothis, CSng(0.5 * SettingsExporter.UnitScale), LineStyle.Solid))
                        End If
                    End If
                    ' With sb_PoleZadruku_ZMB, the outline sits at the plain correction offset.
                    ' Otherwise it moves right by the pass's shift, which is the same amount added
                    ' to the left margin earlier. Example: correction 10 and nud_PNP 3 put pass
                    ' 1's outline at 13.
                    If Form_Glowna.sb_PoleZadruku.Checked = True Then
                        If Form_Glowna.sb_PoleZadruku_ZMB.Value = True Then
                            If zab = 1 Then
                                'Top Left
                                ImpositionState.SourcePage.Elements.Add(New PageElements.Rectangle(CSng(korektaH_prev_plyta * SettingsExporter.UnitScale),
                                                         CSng(korektaV_prev_plyta * SettingsExporter.UnitScale),
                                                         CSng(Form_Glowna.Final_HPZ * SettingsExporter.UnitScale),
                                                         CSng(Form_Glowna.Final_VPZ * SettingsExporter.UnitScale),
                                                         clrtakeothis, CSng(0.5 * SettingsExporter.UnitScale), LineStyle.Solid))
                            End If
                            If zab = 2 Then
                                ImpositionState.SourcePage.Elements.Add(New PageElements.Rectangle(CSng(korektaH_prev_plyta * SettingsExporter.UnitScale),
                                                         CSng(korektaV_prev_plyta * SettingsExporter.UnitScale),
                                                         CSng(Form_Glowna.Final_HPZ * SettingsExporter.UnitScale),
                                                         CSng(Form_Glowna.Final_VPZ * SettingsExporter.UnitScale),
                                                         clrtakeothis, CSng(0.5 * SettingsExporter.UnitScale), LineStyle.Solid))
                            End If
                        Else
                            If zab = 1 Then
                                'Top Left
                                ImpositionState.SourcePage.Elements.Add(New PageElements.Rectangle((korektaH_prev_plyta + CSng(Form_PrzesuniecieLP_na_plycie.nud_PNP.Value)) * SettingsExporter.UnitScale,
                                             CSng(korektaV_prev_plyta * SettingsExporter.UnitScale),
                                             CSng(Form_Glowna.Final_HPZ * SettingsExporter.UnitScale),
                                             CSng(Form_Glowna.Final_VPZ * SettingsExporter.UnitScale),
                                             clrtakeothis, CSng(0.5 * SettingsExporter.UnitScale), LineStyle.Solid))
                            End If
                            If zab = 2 Then
                                ImpositionState.SourcePage.Elements.Add(New PageElements.Rectangle((korektaH_prev_plyta + CSng(Form_PrzesuniecieLP_na_plycie.nud_PP.Value)) * SettingsExporter.UnitScale,
                                             CSng(korektaV_prev_plyta * SettingsExporter.UnitScale),
                                             CSng(Form_Glowna.Final_HPZ * SettingsExporter.UnitScale),
                                             CSng(Form_Glowna.Final_VPZ * SettingsExporter.UnitScale),
                                             clrtakeothis, CSng(0.5 * SettingsExporter.UnitScale), LineStyle.Solid))
                            End If
                        End If

                    End If


                    ' sb_PoleZadrukuChwyt draws the same outlines under the same rules, keyed on
                    ' sb_PoleZadrukuChwyt_ZMB.
                    If Form_Glowna.sb_PoleZadrukuChwyt.Checked = True Then
                        If Form_Glowna.sb_PoleZadrukuChwyt_ZMB.Value = True Then
                            If zab = 1 Then
                                'Top Left
                                ImpositionState.SourcePage.Elements.Add(New PageElements.Rectangle(CSng(korektaH_prev_plyta * SettingsExporter.UnitScale),
                                                         CSng(korektaV_prev_plyta * SettingsExporter.UnitScale),
                                                         CSng(Form_Glowna.Final_HPZ * SettingsExporter.UnitScale),
                                                         CSng(Form_Glowna.Final_VPZ * SettingsExporter.UnitScale),
                                                         clrtakeothis, CSng(0.5 * SettingsExporter.UnitScale), LineStyle.Solid))
                            End If
                            If zab = 2 Then
                                ImpositionState.SourcePage.Elements.Add(New PageElements.Rectangle(CSng(korektaH_prev_plyta * SettingsExporter.UnitScale),
                                                         CSng(korektaV_prev_plyta * SettingsExporter.UnitScale),
                                                         CSng(Form_Glowna.Final_HPZ * SettingsExporter.UnitScale),
                                                         CSng(Form_Glowna.Final_VPZ * SettingsExporter.UnitScale),
                                                         clrtakeothis, CSng(0.5 * SettingsExporter.UnitScale), LineStyle.Solid))
                            End If

                        Else
                            If zab = 1 Then
                                'Top Left
                                ImpositionState.SourcePage.Elements.Add(New PageElements.Rectangle((korektaH_prev_plyta + CSng(Form_PrzesuniecieLP_na_plycie.nud_PNP.Value)) * SettingsExporter.UnitScale,
                                                 CSng(korektaV_prev_plyta * SettingsExporter.UnitScale),
                                                 CSng(Form_Glowna.Final_HPZ * SettingsExporter.UnitScale),
                                                 CSng(Form_Glowna.Final_VPZ * SettingsExporter.UnitScale),
                                                 clrtakeothis, CSng(0.5 * SettingsExporter.UnitScale), LineStyle.Solid))
                            End If
                            If zab = 2 Then
                                ImpositionState.SourcePage.Elements.Add(New PageElements.Rectangle((korektaH_prev_plyta + CSng(Form_PrzesuniecieLP_na_plycie.nud_PP.Value)) * SettingsExporter.UnitScale,
                                                 CSng(korektaV_prev_plyta * SettingsExporter.UnitScale),
                                                 CSng(Form_Glowna.Final_HPZ * SettingsExporter.UnitScale),
                                                 CSng(Form_Glowna.Final_VPZ * SettingsExporter.UnitScale),
                                                 clrtakeothis, CSng(0.5 * SettingsExporter.UnitScale), LineStyle.Solid))
                            End If
                        End If
                    End If

                Else


                    ' With sb_RozmiarMakiety, the page is Final_HPZ by Final_VPZ, so the RPlyty
                    ' rectangle is centred horizontally and aligned to the page bottom. Example:
                    ' 1100 by 850 with RPlyty 1030 by 800 places it at 35, 50.
                    ImpositionState.SourcePage.Elements.Add(New PageElements.Rectangle((Form_Glowna.Final_HPZ - CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value)) / 2 * SettingsExporter.UnitScale, (Form_Glowna.Final_VPZ - CSng(Form_Glowna.NUD_RPlyty_Wys_I.Value)) * SettingsExporter.UnitScale,
                    CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value * SettingsExporter.UnitScale),
                    CSng(Form_Glowna.NUD_RPlyty_Wys_I.Value * SettingsExporter.UnitScale),
                    clrText, 1))

                    ' The RPapieru rectangle uses the same horizontal centring and the same
                    ' NUD_MarginesDolny_I and NUD_Lapki_I offsets as before, measured from
                    ' Final_VPZ.
                    ImpositionState.SourcePage.Elements.Add(New PageElements.Rectangle((Form_Glowna.Final_HPZ - CSng(Form_Glowna.NUD_RPapieru_Szer_I.Value)) / 2 * SettingsExporter.UnitScale, CSng((Form_Glowna.Final_VPZ - CSng(Form_Glowna.NUD_RPapieru_Wys_I.Value) - CSng(Form_Glowna.NUD_MarginesDolny_I.Value) + CSng(Form_Glowna.NUD_Lapki_I.Value)) * SettingsExporter.UnitScale),
                    CSng(Form_Glowna.NUD_RPapieru_Szer_I.Value * SettingsExporter.UnitScale),
                    CSng(Form_Glowna.NUD_RPapieru_Wys_I.Value * SettingsExporter.UnitScale),
                    clrtexts, 1))

                End If
            End If

            ' Receives the page size and the pass number.
            RysowanieOsiPrzesuniecia(x, y, zab)

            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                RysujPapier()
            End If

            ' SB_PaskiDensytometryczneNad decides whether these strips are drawn here, before the
            ' imposition, or after RysujPasery2, which is later in paint order. sb_PaskiZewnetrzne
            ' picks which of the two routines runs.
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

            ' Draws this pass's imposition; ImpositionState.IsRotated is read straight after this
            ' call.
            WykonajImpozycje_Kreator(zab)

            ' Returns after putting back the user's margins. This pass is not saved, later passes
            ' do not run, and the temp-file cleanup after the loop does not run either.
            If ImpositionState.IsRotated = True Then

                document1 = Nothing
                ImpositionState.SourcePage = Nothing
                My.Settings.MarginesLewy = Zmarginesy_L
                My.Settings.MarginesPrawy = Zmarginesy_P
                My.Settings.MarginesGorny = Zmarginesy_G
                My.Settings.MarginesDolny = Zmarginesy_D
                Exit Sub

            End If

            ' The marking calls below run in this order on every pass, with
            ' Oblicz_NajdluzszySpad_NajdluzszyZnacznik called before RysujPasery and
            ' RysujZnacznikiWycinki.
            If Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = True Then
                RysujPasekPionowy(zab)
            End If

            Oblicz_NajdluzszySpad_NajdluzszyZnacznik()

            RysujPasery()

            If Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = True Then
                RysujZnacznikiWycinki(zab)
            End If


            If Form_Glowna.ButtonX_ZnacznikiOpis.Checked = True Then
                ' PrzygotujOpis receives 0, the active sheet index and the pass number.
                ' _pageDescription is then emptied before DodajOpis runs.
                PrzygotujOpis(0,
                            ImpositionState.ActiveSheetIndex,
                            zab)

                _pageDescription = ""


                DodajOpis()


            End If

            RysujPasery2()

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

            If Form_Glowna.RB_TrybOffsetowy.Value = True Then
                If Form_Glowna.sb_RozmiarMakiety.Checked = True Then
                    If Form_Glowna.RB_MakietaNajwyzej.Value = True Then
                        RysujMakiete(zab)
                    End If
                End If
            End If

            If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                If Form_Glowna.SB_DodajMakieteCyfra.Value = True Then
                    If Form_Glowna.RB_MakietaCyfraNajwyzej.Value = True Then
                        RysujMakiete_cyfra(zab)
                    End If
                End If
            End If

            ' Both are called on every pass with the pass number.
            RysujZnacznikiMarkiBocznej(zab)
            RysujZnacznikiUniwersalne(zab)

            If Form_Glowna.sb_PokazujArkusz.Value = True Then
                ' RysujPasekPoziomy is handed the page object directly.
                RysujPasekPoziomy(ImpositionState.SourcePage)
            End If

            If SettingsExporter.DecorationsEnabled = True Then
                RysowanieSiatkiMM()
            End If

            ' Runs only when btn_PreviewTrueI is unchecked. RysowanieOstatniejScinki gets zab,
            ' while RysowanieMarek is passed 1 as its last argument on every pass.
            If Form_Glowna.btn_PreviewTrueI.Checked = False Then
                RysowanieOstatniejScinki(zab)
                If Form_Glowna.sb_RozmiarMakiety.Checked = False Then
                    RysowanieMarek(x, y, 1)
                End If
            End If


            ' Hatched bands over the strips between the paper rectangle's edges and the current
            ' margins, drawn only when RB_TrybOffsetowy and sb_PokazujArkusz are both set. All
            ' three bands use the margins as adjusted for this pass.
            If Form_Glowna.RB_TrybOffsetowy.Value = True And Form_Glowna.sb_PokazujArkusz.Value = True Then


                Dim clrCzarny300 As New CmykColor(0.75F, 1, 0, 0)
                Dim clrCzarny200 As New CmykColor(0.5F, 1, 0, 0)

                Dim margines, margineSzer, margineWys As Single
                Dim x1, y1, x2, y2 As Single

                ' margines is the side gap, half of the RPlyty width minus the RPapieru width,
                ' less the left margin; a positive value means the paper's left edge lies right of
                ' the margin. Example: 1030 and 1000 give a gap of 15, and a left margin of 10
                ' gives 5, so the band runs from 15 back to 10.
                margines = CSng((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) - My.Settings.MarginesLewy
                ' margineSzer reduces to the right margin minus the same side gap; a negative
                ' value means the margin edge lies right of the paper's right edge. Example: right
                ' margin 10 and gap 15 give -5, so the band runs from 1015 to 1020.
                margineSzer = CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value - (Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) - (CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value) - My.Settings.MarginesPrawy)
                If margines > 0 Then

                    x1 = CSng((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * SettingsExporter.UnitScale
                    y1 = My.Settings.MarginesGorny * SettingsExporter.UnitScale
                    ' The width is negative, so the rectangle extends leftwards from the paper's
                    ' left edge to the left margin.
                    x2 = -margines * SettingsExporter.UnitScale
                    y2 = ImpositionState.PaperHeightAdjust * SettingsExporter.UnitScale

                    'Top Left
                    ImpositionState.SourcePage.Elements.Add(New PageElements.Rectangle(x1, y1, x2, y2, clrCzarny300, 1, LineStyle.Solid))

                    'PIONOWE
                    Dim PionowaWieleoscian As Integer = 0
                    ' Hatch lines start 3 units below the band's top and stop 3 units above its
                    ' bottom, spaced CInt(3 * UnitScale) apart. The loop variable is an Integer,
                    ' so each line's position is rounded.
                    Dim PionowaWieleoscianStart As Integer = CInt(y1 + 3)
                    Dim PionowaWieleoscianStop As Integer = CInt(y1 + y2 - 3)
                    Dim PionowaWieleoscianIleCiec As Integer = CInt(3 * SettingsExporter.UnitScale)
                    For PionowaWieleoscian = PionowaWieleoscianStart To PionowaWieleoscianStop Step PionowaWieleoscianIleCiec
                        ImpositionState.SourcePage.Elements.Add(New PageElements.Line(x1, PionowaWieleoscian, x1 + x2, PionowaWieleoscian, 1 * SettingsExporter.UnitScale, clrCzarny200, LineStyle.Solid))
                    Next

                End If

                If margineSzer < 0 Then
                    x1 = CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value - (Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * SettingsExporter.UnitScale
                    y1 = My.Settings.MarginesGorny * SettingsExporter.UnitScale
                    x2 = -margineSzer * SettingsExporter.UnitScale
                    y2 = ImpositionState.PaperHeightAdjust * SettingsExporter.UnitScale

                    'Top Left
                    ImpositionState.SourcePage.Elements.Add(New PageElements.Rectangle(x1, y1, x2, y2, clrCzarny300, 1, LineStyle.Solid))

                    'PIONOWE
                    Dim PionowaWieleoscian2 As Integer = 0
                    Dim PionowaWieleoscianStart2 As Integer = CInt(y1 + 3)
                    Dim PionowaWieleoscianStop2 As Integer = CInt(y1 + y2 - 3)
                    Dim PionowaWieleoscianIleCiec2 As Integer = CInt(3 * SettingsExporter.UnitScale)
                    For PionowaWieleoscian2 = PionowaWieleoscianStart2 To PionowaWieleoscianStop2 Step PionowaWieleoscianIleCiec2
                        ImpositionState.SourcePage.Elements.Add(New PageElements.Line(x1, PionowaWieleoscian2, x1 + x2, PionowaWieleoscian2, 1 * SettingsExporter.UnitScale, clrCzarny200, LineStyle.Solid))
                    Next

                End If

                ' margineWys is the paper rectangle's top less the top margin; a positive value
                ' means the paper starts below the margin. Example: top 90 with a top margin of 60
                ' gives 30, a band from 60 to 90.
                margineWys = CSng(Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - (Form_Glowna.NUD_MarginesDolny_I.Value - Form_Glowna.NUD_Lapki_I.Value)) - My.Settings.MarginesGorny
                If margineWys > 0 Then

                    x1 = My.Settings.MarginesLewy * SettingsExporter.UnitScale
                    ' The top band is narrowed by whichever side bands were drawn. It moves right
                    ' and shortens by margines, and shortens further by the size of a negative
                    ' margineSzer, so it does not overlap them.
                    If margines > 0 Then
                        x1 = (My.Settings.MarginesLewy + margines) * SettingsExporter.UnitScale
                    End If
                    y1 = My.Settings.MarginesGorny * SettingsExporter.UnitScale

                    x2 = ImpositionState.PaperWidthAdjust * SettingsExporter.UnitScale
                    If margines > 0 Then
                        x2 = x2 - (margines * SettingsExporter.UnitScale)
                    End If
                    If margineSzer < 0 Then
                        x2 = x2 + (margineSzer * SettingsExporter.UnitScale)
                    End If

                    y2 = margineWys * SettingsExporter.UnitScale

                    'Top Left
                    ImpositionState.SourcePage.Elements.Add(New PageElements.Rectangle(x1, y1, x2, y2, clrCzarny300, 1, LineStyle.Solid))

                    'PIONOWE
                    Dim PionowaWieleoscian3 As Integer = 0
                    ' These hatch lines are vertical and stepped across the band's width with the
                    ' same spacing and rounding.
                    Dim PionowaWieleoscianStart3 As Integer = CInt(x1 + 3)
                    Dim PionowaWieleoscianStop3 As Integer = CInt(x1 + x2 - 3)
                    Dim PionowaWieleoscianIleCiec3 As Integer = CInt(3 * SettingsExporter.UnitScale)
                    For PionowaWieleoscian3 = PionowaWieleoscianStart3 To PionowaWieleoscianStop3 Step PionowaWieleoscianIleCiec3
                        ImpositionState.SourcePage.Elements.Add(New PageElements.Line(PionowaWieleoscian3, y1, PionowaWieleoscian3, y1 + y2, 1 * SettingsExporter.UnitScale, clrCzarny200, LineStyle.Solid))
                    Next

                End If

            End If

            ' ApplySheetLayout runs after every other drawing step of this pass.
            If SettingsExporter.DecorationsEnabled = True Then

                PrintLayout.StripDrawer.ApplySheetLayout(zab)

            End If
            ' The page joins document1 only after all drawing for this pass.
            document1.Pages.Add(ImpositionState.SourcePage)


            Try
                ' With btn_PreviewTrueI, the page is saved to the per-pass file. Otherwise it is
                ' drawn to Form_Glowna.outputStreamN(zab), and any exception from that draw is
                ' caught by the inner handler and never reaches the message below.
                If Form_Glowna.btn_PreviewTrueI.Checked = True Then


                    SettingsExporter.SaveDocument(document1, ImpositionState.OutputDirectory, False)

                Else
                    Try

                        If zab > 2 Then
                            zab = 2
                        End If

                        document1.Draw(Form_Glowna.outputStreamN(zab))

                    Catch ex As Exception

                    End Try

                End If
            Catch ex As Exception
                ' Only exceptions that reach this handler, such as those from SaveDocument, show
                ' this message, which is built from resource strings, looked-up separators and the
                ' output path.
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_poprawnie_zapisac_pliku & StringTable.StringTable.LookupString(41552) & ImpositionState.OutputDirectory & StringTable.StringTable.LookupString(111672) & My.Resources.ResourceStrings.txtNie_mozna_poprawnie_zapisac_pliku_d & StringTable.StringTable.LookupString(44406) & My.Resources.ResourceStrings.txtOstrzezenieWakat, My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
                ' After the message, the user's margins are put back and the method ends.
                ' Remaining passes and the temp-file cleanup are not run.
                My.Settings.MarginesLewy = Zmarginesy_L
                My.Settings.MarginesPrawy = Zmarginesy_P
                My.Settings.MarginesGorny = Zmarginesy_G
                My.Settings.MarginesDolny = Zmarginesy_D
                Exit Sub
            End Try

            ' Next pass; the loop ends once zab exceeds ile.
            zab += 1
        Loop

        ' After the last pass, the user's margins are written back so the adjusted values do not
        ' outlast a normal run.
        My.Settings.MarginesLewy = Zmarginesy_L
        My.Settings.MarginesPrawy = Zmarginesy_P
        My.Settings.MarginesGorny = Zmarginesy_G
        My.Settings.MarginesDolny = Zmarginesy_D

        Try
            ' Deletes every file in a folder under BasePath that matches a looked-up search
            ' pattern. Only DirectoryNotFoundException is caught, so other errors while listing or
            ' deleting leave the method here.
            Dim files() As String = Directory.GetFiles(SettingsExporter.BasePath & StringTable.StringTable.LookupString(73234), StringTable.StringTable.LookupString(111686))

            Dim plik As String
            For Each plik In files
                File.Delete(plik)
            Next

        Catch e As DirectoryNotFoundException
            ' A missing folder is only written to the console, and the method carries on.
            Console.WriteLine(e.Message)
        End Try


        Cursor.Current = Cursors.Default
    End Sub


End Class
End Namespace
