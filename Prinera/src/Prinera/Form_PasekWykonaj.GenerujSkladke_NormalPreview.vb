' Builds a preview PDF of the imposition sheet, one page per sheet side, with a second pass only
' when either full-duplex button on the main form is checked. Each pass restores the margin
' settings captured at entry, works out page size and margins for offset or digital mode, and
' creates a fresh SourcePage that the drawing helpers add to. Layers are then added in a fixed
' order, so elements added later lie over earlier ones. The page is saved to a file or drawn into
' a stream from Form_Glowna.outputStreamN. My.Settings margins are rewritten per side and are not
' restored after the last pass.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Merger
Imports System.Drawing.Printing
Imports SettingsExport
Imports App.Geometry
Imports PrintLayout


Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Komplet is passed to the imposition, mark and description helpers and to the save-failure
    ''' message. It is not used to size or place anything here.
    ''' </summary>
    Sub GenerujSkladke_NormalPreview(ByVal Komplet As Integer)

        ' Set unconditionally, so the background tint, millimetre grid and strip layout branches
        ' below run unless a helper called in between clears it.
        DecorationsEnabled = True



        ' Reset to the default cursor only at the end. The Exit Sub paths after a rotated
        ' imposition or a save failure leave the wait cursor in place.
        Cursor.Current = Cursors.WaitCursor


        ' Both flags are reset before any drawing. WykonajImpozycje_Normal is checked through
        ' IsRotated right after it runs, so a stale True would abort the pass at once.
        IsSplitPages = False


        ' Snapshot of the four margin settings taken before the loop. Side 1 adds plate offsets
        ' into these settings, so without restoring from the snapshot side 2 would add them a
        ' second time. The local names are crossed against the settings they hold, but each value
        ' goes back to the setting it came from.
        Dim Bleed_R As Single = My.Settings.MarginesLewy
        Dim Bleed_L As Single = My.Settings.MarginesPrawy
        Dim Bleed_T As Single = My.Settings.MarginesGorny
        Dim Bleed_B As Single = My.Settings.MarginesDolny

        IsRotated = False




        ' stronyNakladu is the loop bound, either 1 or 2. aktualnaStronaNakladu is the side being
        ' drawn and selects odd/even offsets, side shifts, mockup side, output file and stream.
        Dim stronyNakladu As Integer = 0
        Dim aktualnaStronaNakladu As Integer = 1

        ''sprawdzam, ile stron ma nakład, num of sides of imposition
        If (Form_Glowna.ButtonX_DwustronnyPelnyB.Checked Or Form_Glowna.ButtonX_DwustronnyPelnyC.Checked) Then
            stronyNakladu = 2
        Else
            stronyNakladu = 1
        End If

        ' Everything from here to Next is repeated per side. The document, SourcePage and margins
        ' are all rebuilt, so nothing drawn on side 1 carries over to side 2.
        For aktualnaStronaNakladu = 1 To stronyNakladu


            'przywracanie ustawien marginesów
            'revert setings of bleed
            My.Settings.MarginesLewy = Bleed_R
            ' Restoring at the top of each pass gives both sides the same baseline before the
            ' mode-specific adjustments below.
            My.Settings.MarginesPrawy = Bleed_L
            My.Settings.MarginesGorny = Bleed_T
            My.Settings.MarginesDolny = Bleed_B


            ' _Width and _Height are the page size in PDF units. They come from PaddingTop (width)
            ' and PaddingLeft (height) scaled by UnitScale.
            Dim _Width, _Height As Single
            Dim pdfDocWynik As Document


            ''przygotowanie rozmiaru arkusza do skladki
            ''preparation of sheet size
            Dim clrWhite As ceTe.DynamicPDF.Color
            Dim clrPoznan As ceTe.DynamicPDF.Color
            Dim clrPlytaCyan As ceTe.DynamicPDF.Color
            Dim clrPlytaMagenta As ceTe.DynamicPDF.Color
            Dim clrPrzezroczysty As ceTe.DynamicPDF.Color
            Dim clrPapierZorza As ceTe.DynamicPDF.Color
            Dim clrPlytaBiala As ceTe.DynamicPDF.Color
            Dim clrZnacznikDesignu As ceTe.DynamicPDF.Color
            Dim clrZnacznikDesignu_p3 As ceTe.DynamicPDF.Color

            ' Offset mode has two cases. Without the sheet display the page is just the paper and
            ' the margins are zeroed. With the sheet display the page is the plate, or the mockup
            ' size, and the paper is placed on it through the margins.
            If (Form_Glowna.RB_TrybOffsetowy.Value) Then
                If (Not Form_Glowna.sb_PokazujArkusz.Value) Then
                    ' Page size equals the adjusted paper size. The margins and both korekta
                    ' fields are set to zero, so content and any later helper that reads the
                    ' korekta fields start at the page edge.
                    PaddingTop = PaperWidthAdjust
                    PaddingLeft = PaperHeightAdjust
                    My.Settings.MarginesLewy = 0
                    My.Settings.MarginesPrawy = 0
                    My.Settings.MarginesDolny = 0
                    My.Settings.MarginesGorny = 0
                    korektaH_prev_plyta = 0
                    korektaV_prev_plyta = 0
                Else
                    ' The two checks are complementary. Plate size comes from the NUD fields, or
                    ' from Final_HPZ/Final_VPZ when the mockup-size toggle is on.
                    If (Not Form_Glowna.sb_RozmiarMakiety.Checked) Then
                        PaddingTop = CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value)
                        PaddingLeft = CSng(Form_Glowna.NUD_RPlyty_Wys_I.Value)
                    End If
                    If (Form_Glowna.sb_RozmiarMakiety.Checked) Then
                        PaddingTop = Form_Glowna.Final_HPZ
                        PaddingLeft = Form_Glowna.Final_VPZ
                    End If
                    ' Half of the width left over after the paper and both margins, which centres
                    ' the paper. Example: plate 1030, paper 720 and margins 5 + 5 give (1030 - 720
                    ' - 10) / 2 = 150.
                    korektaH_prev_plyta = (PaddingTop - PaperWidthAdjust - My.Settings.MarginesPrawy - My.Settings.MarginesLewy) / 2
                    ' Unlike the horizontal value this one is not halved. The whole leftover
                    ' height goes above the paper, so the paper sits at the bottom. Example: plate
                    ' 800, paper 500 and margins 5 + 5 give 290.
                    korektaV_prev_plyta = PaddingLeft - PaperHeightAdjust - My.Settings.MarginesGorny - My.Settings.MarginesDolny
                    If (Form_Glowna.sb_PoleZadruku.Checked) Then
                        ' The bottom plate margin is subtracted so the paper sits above that band.
                        ' Example: 290 - 40 = 250.
                        korektaV_prev_plyta -= CSng(Form_Glowna.NUD_MarginesDolny_I.Value)
                    End If
                    If (aktualnaStronaNakladu = 1) Then
                        ' The side shift is added on the left and subtracted on the right, so the
                        ' total horizontal margin stays the same and a positive value moves the
                        ' content right. Example: bleed 5, korektaH 145 and shift 3 give left 153
                        ' and right 147. Side 1 reads nud_PNP and side 2 reads nud_PP.
                        My.Settings.MarginesLewy = My.Settings.MarginesLewy + korektaH_prev_plyta + CSng(Form_PrzesuniecieLP_na_plycie.nud_PNP.Value)
                        My.Settings.MarginesPrawy = My.Settings.MarginesPrawy + korektaH_prev_plyta - CSng(Form_PrzesuniecieLP_na_plycie.nud_PNP.Value)
                        ' Only the top margin takes the vertical offset. The bottom margin keeps
                        ' its restored value.
                        My.Settings.MarginesGorny = My.Settings.MarginesGorny + korektaV_prev_plyta
                    End If
                    If (aktualnaStronaNakladu = 2) Then
                        My.Settings.MarginesLewy = My.Settings.MarginesLewy + korektaH_prev_plyta + CSng(Form_PrzesuniecieLP_na_plycie.nud_PP.Value)
                        My.Settings.MarginesPrawy = My.Settings.MarginesPrawy + korektaH_prev_plyta - CSng(Form_PrzesuniecieLP_na_plycie.nud_PP.Value)
                        My.Settings.MarginesGorny = My.Settings.MarginesGorny + korektaV_prev_plyta
                    End If
                End If
            End If
            ' Digital mode uses either paper plus margins, or an explicit paper size from the
            ' digital NUD fields.
            If (Not Form_Glowna.RB_TrybOffsetowy.Value) Then
                ' Page size is paper plus both margins on each axis. Example: width 320 with
                ' margins 3 + 3 gives a page 326 wide.
                If (Not Form_Glowna.SB_PZ_CyfraPapier.Value) Then
                    'rozmiary strony:
                    PaddingTop = PaperWidthAdjust + My.Settings.MarginesPrawy + My.Settings.MarginesLewy
                    PaddingLeft = PaperHeightAdjust + My.Settings.MarginesDolny + My.Settings.MarginesGorny
                End If
                If (Form_Glowna.SB_PZ_CyfraPapier.Value) Then

                    ' A value of 0 in either digital NUD field falls back to the adjusted paper
                    ' size for that axis. The matching margins are then zeroed below, so content
                    ' starts at the page edge on that axis.
                    If (Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value > 0) Then
                        PaddingTop = CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value)
                    Else
                        PaddingTop = PaperWidthAdjust

                    End If
                    If (Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value > 0) Then
                        PaddingLeft = CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value)
                    Else
                        PaddingLeft = PaperHeightAdjust

                    End If

                End If
                ' With an explicit digital paper size, side 1 takes the Odd* offsets and side 2
                ' the Even* offsets as its margins. Without the digital paper switch the margins
                ' keep their restored values.
                If (aktualnaStronaNakladu = 1 AndAlso Form_Glowna.SB_PZ_CyfraPapier.Value) Then
                    If (Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value > 0) Then
                        My.Settings.MarginesLewy = OddLeftOffset
                        My.Settings.MarginesPrawy = OddRightOffset
                    Else
                        My.Settings.MarginesLewy = 0
                        My.Settings.MarginesPrawy = 0
                    End If

                    If (Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value > 0) Then
                        My.Settings.MarginesGorny = OddTopOffset
                        My.Settings.MarginesDolny = OddBottomOffset
                    Else
                        My.Settings.MarginesGorny = 0
                        My.Settings.MarginesDolny = 0
                    End If
                End If
                If (aktualnaStronaNakladu = 2 AndAlso Form_Glowna.SB_PZ_CyfraPapier.Value) Then
                    If (Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value > 0) Then
                        My.Settings.MarginesPrawy = EvenRightOffset
                        My.Settings.MarginesLewy = EvenLeftOffset
                    Else
                        My.Settings.MarginesPrawy = 0
                        My.Settings.MarginesLewy = 0
                    End If

                    If (Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value > 0) Then
                        My.Settings.MarginesGorny = EvenTopOffset
                        My.Settings.MarginesDolny = EvenBottomOffset
                    Else
                        My.Settings.MarginesGorny = 0
                        My.Settings.MarginesDolny = 0
                    End If
                End If
            End If
            'rozmiary strony:
            _Width = CSng(PaddingTop * UnitScale)
            _Height = CSng(PaddingLeft * UnitScale)


            Dim liczbaAT As Integer = 0
            Dim pop_licznik As String = ""

            ''rysowanie tekstu, tekstowe znaczniki
            If Form_Opcje.SB_fraza.Value Then
                pop_licznik += My.Resources.ResourceStrings.txtFraza_impozycja
            End If

            If (ErrorLevelSetting = "") Then
                liczbaAT = FileCounter
            End If


            ' One preview file per side under BasePath, for example "PageLeft_2_preview.pdf" on
            ' side 2. After a duplex run aktualny_preview therefore names the side 2 file.
            ' OutputDirectory holds the same path for SaveDocument and the error message.
            Form_Glowna.aktualny_preview = BasePath + "PageLeft_" + aktualnaStronaNakladu.ToString + "_preview.pdf"
            OutputDirectory = Form_Glowna.aktualny_preview

            ' A new document per pass, so each side's output holds the single page added further
            ' down.
            pdfDocWynik = New Document()





            ' SourcePage is a shared field, and the helpers called below draw into it rather than
            ' into a parameter. It is created with a zero page margin.
            SourcePage = New Page(_Width, _Height, 0)

            'ustawianie kolorow
            'base color definition
            clrWhite = New CmykColor(0, 0, 0, 0)
            clrPoznan = New CmykColor(0, 1, 1, 0.1)
            clrPapierZorza = New CmykColor(0, 0, 0.3, 0.3)
            clrPlytaCyan = New CmykColor(0.73, 0, 0.24, 0)
            clrPlytaMagenta = New CmykColor(0.73, 0, 0.24, 0.1)
            clrZnacznikDesignu = New CmykColor(0, 0, 0.05, 0)
            clrZnacznikDesignu_p3 = New CmykColor(0, 0, 0.05, 0.07)

            ''zasadniczo rysowac najpierw i ustawiac na nizszych warstwach, bezpmowne i najnizej, zaawansowane elementy 
            ''na pozniejszych warstwach

            If (DecorationsEnabled And Form_Glowna.SB_PZ_CyfraPapier.Value And Not Form_Glowna.RB_TrybOffsetowy.Value) Then
                SourcePage.Elements.Add(New Rectangle(0, 0, _Width, _Height, 0, clrZnacznikDesignu))
                SourcePage.Elements.Add(New Line(_Width / 2, 0, _Width / 2, _Height, 0.5, clrPapierZorza))
                SourcePage.Elements.Add(New Line(0, _Height / 2, _Width, _Height / 2, 0.5, clrPapierZorza))
            End If
            ''Okragle Makiety:

            If (Form_Glowna.RB_TrybOffsetowy.Value) Then
                If (Form_Glowna.sb_RozmiarMakiety.Checked) Then
                    If (Not Form_Glowna.RB_MakietaNajwyzej.Value) Then
                        RysujMakiete(aktualnaStronaNakladu)
                    End If
                End If

            End If
 

            If (Not Form_Glowna.RB_TrybOffsetowy.Value) Then
                If (Form_Glowna.SB_DodajMakieteCyfra.Value) Then
                    If (Not Form_Glowna.RB_MakietaCyfraNajwyzej.Value) Then
                        RysujMakiete_cyfra(aktualnaStronaNakladu)
                    End If
                End If

            End If

            ' Plate and paper backdrop for offset mode with the sheet display. Coordinates run
            ' from the top-left corner, with y growing downward.
            If (Form_Glowna.RB_TrybOffsetowy.Value And Form_Glowna.sb_PokazujArkusz.Value) Then
                If (Not Form_Glowna.sb_RozmiarMakiety.Checked) Then

                    ' Filled plate rectangle covering the full plate size.
                    SourcePage.Elements.Add(New Rectangle(0, 0, CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value * UnitScale), CSng(Form_Glowna.NUD_RPlyty_Wys_I.Value * UnitScale), 0, clrPlytaCyan))
                    If (Form_Glowna.NUD_MarginesDolny_I.Value > 0) Then
                        ' Band of height NUD_MarginesDolny_I at the bottom of the plate. Example:
                        ' plate height 800 and band 40 put it from y 760 to 800. The next block
                        ' adds a band of the same height at the top.
                        SourcePage.Elements.Add(New Rectangle(0, CSng(Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value) * UnitScale, CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value * UnitScale), CSng(Form_Glowna.NUD_MarginesDolny_I.Value * UnitScale), 0, clrPlytaMagenta))
                    End If
                    If (Form_Glowna.NUD_MarginesDolny_I.Value > 0) Then
                        SourcePage.Elements.Add(New Rectangle(0, 0, CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value * UnitScale), CSng(Form_Glowna.NUD_MarginesDolny_I.Value * UnitScale), 0, clrPlytaMagenta))
                    End If

                    ' Paper fill. x centres the paper on the plate, and y puts it above the bottom
                    ' band shifted down by the Lapki value. Example: plate 1030x800, paper
                    ' 720x500, band 40, Lapki 10 give x 155 and y 270.
                    SourcePage.Elements.Add(New Rectangle(CSng(((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * UnitScale), CSng(((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value)) * UnitScale), CSng(Form_Glowna.NUD_RPapieru_Szer_I.Value * UnitScale), CSng(Form_Glowna.NUD_RPapieru_Wys_I.Value * UnitScale), 0, clrZnacznikDesignu))
                    ' Darker strip of height Lapki along the paper's top edge, drawn over the
                    ' paper fill just added.
                    SourcePage.Elements.Add(New Rectangle(CSng(((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * UnitScale), CSng(((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value)) * UnitScale), CSng(Form_Glowna.NUD_RPapieru_Szer_I.Value * UnitScale), CSng(Form_Glowna.NUD_Lapki_I.Value * UnitScale), 0, clrZnacznikDesignu_p3))
                    If (Form_Glowna.NUD_Lapki_I.Value > 0) Then
                        ' Here y reduces to plate height minus the bottom band, so this strip
                        ' starts where the bottom band begins. Example: 800 - 40 = 760.
                        SourcePage.Elements.Add(New Rectangle(CSng(((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * UnitScale), CSng(((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_Lapki_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value)) * UnitScale), CSng(Form_Glowna.NUD_RPapieru_Szer_I.Value * UnitScale), CSng(Form_Glowna.NUD_Lapki_I.Value * UnitScale), 0, clrZnacznikDesignu_p3))
                    End If
                    ' Paper centre lines. The vertical one runs the full paper height at half the
                    ' plate width. The horizontal one, added next, runs the paper width at half
                    ' the paper height.
                    SourcePage.Elements.Add(New Line(CSng((Form_Glowna.NUD_RPlyty_Szer_I.Value / 2) * UnitScale), CSng(((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value)) * UnitScale), CSng((Form_Glowna.NUD_RPlyty_Szer_I.Value / 2) * UnitScale), CSng(((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value)) * UnitScale), 0.5, clrPapierZorza)) 'Pionowa
                    SourcePage.Elements.Add(New Line(CSng(((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * UnitScale), CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value + Form_Glowna.NUD_RPapieru_Wys_I.Value / 2)) * UnitScale, CSng((((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) + Form_Glowna.NUD_RPapieru_Szer_I.Value) * UnitScale), CSng((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value + Form_Glowna.NUD_RPapieru_Wys_I.Value / 2)) * UnitScale, 0.5, clrPapierZorza))  'Pozioma

                    ' Outline only, not a fill, because this Rectangle overload takes border
                    ' colour, width and style. It has size Final_HPZ x Final_VPZ at the korekta
                    ' offsets computed above.
                    If (Form_Glowna.sb_RozmiarPlyty.Checked Or Form_Glowna.sb_RozmiarPapieru.Checked Or Form_Glowna.sb_RozmiarPapieruChwyt.Checked Or Form_Glowna.sb_RozmiarMakiety.Checked) Then


                        If (aktualnaStronaNakladu = 1) Then
                            SourcePage.Elements.Add(New Rectangle(korektaH_prev_plyta * UnitScale, korektaV_prev_plyta * UnitScale, CSng(Form_Glowna.Final_HPZ * UnitScale), CSng(Form_Glowna.Final_VPZ * UnitScale), clrPoznan, CSng(0.5 * UnitScale), LineStyle.Solid))

                        End If
                        If (aktualnaStronaNakladu = 2) Then
                            SourcePage.Elements.Add(New Rectangle(korektaH_prev_plyta * UnitScale, korektaV_prev_plyta * UnitScale, CSng(Form_Glowna.Final_HPZ * UnitScale), CSng(Form_Glowna.Final_VPZ * UnitScale), clrPoznan, CSng(0.5 * UnitScale), LineStyle.Solid))

                        End If
                    End If

                    ' With the ZMB option on, the print-area outline stays at the centred
                    ' position. Otherwise it is shifted by the same side shift that was added to
                    ' MarginesLewy, so it follows the moved content.
                    If (Form_Glowna.sb_PoleZadruku.Checked) Then
                        If (Form_Glowna.sb_PoleZadruku_ZMB.Value) Then
                            If (aktualnaStronaNakladu = 1) Then
                                SourcePage.Elements.Add(New Rectangle(korektaH_prev_plyta * UnitScale, korektaV_prev_plyta * UnitScale, CSng(Form_Glowna.Final_HPZ * UnitScale), CSng(Form_Glowna.Final_VPZ * UnitScale), clrPoznan, CSng(0.5 * UnitScale), LineStyle.Solid))
                            End If
                            If (aktualnaStronaNakladu = 2) Then
                                SourcePage.Elements.Add(New Rectangle(korektaH_prev_plyta * UnitScale, korektaV_prev_plyta * UnitScale, CSng(Form_Glowna.Final_HPZ * UnitScale), CSng(Form_Glowna.Final_VPZ * UnitScale), clrPoznan, CSng(0.5 * UnitScale), LineStyle.Solid))
                            End If
                        Else
                            If (aktualnaStronaNakladu = 1) Then
                                SourcePage.Elements.Add(New Rectangle(CSng((korektaH_prev_plyta + Form_PrzesuniecieLP_na_plycie.nud_PNP.Value) * UnitScale), korektaV_prev_plyta * UnitScale, CSng(Form_Glowna.Final_HPZ * UnitScale), CSng(Form_Glowna.Final_VPZ * UnitScale), clrPoznan, CSng(0.5 * UnitScale), LineStyle.Solid))
                            End If
                            If (aktualnaStronaNakladu = 2) Then
                                SourcePage.Elements.Add(New Rectangle(CSng((korektaH_prev_plyta + Form_PrzesuniecieLP_na_plycie.nud_PP.Value) * UnitScale), korektaV_prev_plyta * UnitScale, CSng(Form_Glowna.Final_HPZ * UnitScale), CSng(Form_Glowna.Final_VPZ * UnitScale), clrPoznan, CSng(0.5 * UnitScale), LineStyle.Solid))
                            End If
                        End If

                    End If
                    ' Same placement rules as the print-area outline above, driven by the Chwyt
                    ' toggles.
                    If (Form_Glowna.sb_PoleZadrukuChwyt.Checked) Then
                        If (Form_Glowna.sb_PoleZadrukuChwyt_ZMB.Value) Then
                            If (aktualnaStronaNakladu = 1) Then
                                SourcePage.Elements.Add(New Rectangle(korektaH_prev_plyta * UnitScale, korektaV_prev_plyta * UnitScale, CSng(Form_Glowna.Final_HPZ * UnitScale), CSng(Form_Glowna.Final_VPZ * UnitScale), clrPoznan, CSng(0.5 * UnitScale), LineStyle.Solid))
                            End If
                            If (aktualnaStronaNakladu = 2) Then
                                SourcePage.Elements.Add(New Rectangle(korektaH_prev_plyta * UnitScale, korektaV_prev_plyta * UnitScale, CSng(Form_Glowna.Final_HPZ * UnitScale), CSng(Form_Glowna.Final_VPZ * UnitScale), clrPoznan, CSng(0.5 * UnitScale), LineStyle.Solid))
                            End If
                        Else
                            If (aktualnaStronaNakladu = 1) Then
                                SourcePage.Elements.Add(New Rectangle(CSng((korektaH_prev_plyta + Form_PrzesuniecieLP_na_plycie.nud_PNP.Value) * UnitScale), korektaV_prev_plyta * UnitScale, CSng(Form_Glowna.Final_HPZ * UnitScale), CSng(Form_Glowna.Final_VPZ * UnitScale), clrPoznan, CSng(0.5 * UnitScale), LineStyle.Solid))
                            End If
                            If (aktualnaStronaNakladu = 2) Then
                                SourcePage.Elements.Add(New Rectangle(CSng((korektaH_prev_plyta + Form_PrzesuniecieLP_na_plycie.nud_PP.Value) * UnitScale), korektaV_prev_plyta * UnitScale, CSng(Form_Glowna.Final_HPZ * UnitScale), CSng(Form_Glowna.Final_VPZ * UnitScale), clrPoznan, CSng(0.5 * UnitScale), LineStyle.Solid))
                            End If
                        End If

                    End If

                Else
                    ' Mockup-size canvas: the plate outline is centred horizontally and
                    ' bottom-aligned within Final_HPZ x Final_VPZ. Example: canvas 1100 wide and
                    ' plate 1030 give x 35.
                    SourcePage.Elements.Add(New Rectangle(CSng((Form_Glowna.Final_HPZ - (Form_Glowna.NUD_RPlyty_Szer_I.Value)) / 2 * UnitScale), CSng((Form_Glowna.Final_VPZ - Form_Glowna.NUD_RPlyty_Wys_I.Value) * UnitScale), CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value * UnitScale), CSng(Form_Glowna.NUD_RPlyty_Wys_I.Value * UnitScale), clrPlytaCyan, 1))


                    ' Paper outline placed like the paper fill above, but measured from the mockup
                    ' canvas instead of the plate.
                    SourcePage.Elements.Add(New Rectangle(CSng((Form_Glowna.Final_HPZ - (Form_Glowna.NUD_RPapieru_Szer_I.Value)) / 2 * UnitScale), CSng((Form_Glowna.Final_VPZ - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) * UnitScale), CSng(Form_Glowna.NUD_RPapieru_Szer_I.Value * UnitScale), CSng(Form_Glowna.NUD_RPapieru_Wys_I.Value * UnitScale), clrPapierZorza, 1))
                End If

            End If
            ' Drawn before the imposition so the imposed pages cover the axes.
            RysowanieOsiPrzesuniecia(_Width, _Height, aktualnaStronaNakladu)
            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then
                RysujPapier()
            End If
            ' Places the imposed pages onto SourcePage for this side. It may set IsRotated, which
            ' is checked immediately afterwards.
            WykonajImpozycje_Normal(aktualnaStronaNakladu, Komplet)
            ' A rotated imposition abandons the whole run. Nothing is written for this side or any
            ' remaining side, and the cursor reset and separator-file cleanup at the end are
            ' skipped.
            If (IsRotated) Then
                ''WARSTWA nr 4 nie wchodzi do pracy
                pdfDocWynik = Nothing
                SourcePage = Nothing
                Exit Sub
            End If
            ' Density strips are drawn either here, beneath the later marks, or in the matching
            ' block further down, over them. SB_PaskiDensytometryczneNad decides which, so they
            ' are drawn once. sb_PaskiZewnetrzne picks between the defined and the external
            ' variant.
            If Not Form_Opcje.SB_PaskiDensytometryczneNad.Value Then
                If Form_Glowna.ButtonX_ZnacznikiPaski.Checked Then
                    If Not Znaczniki_Paski.sb_PaskiZewnetrzne.Value Then
                        RysujBrodzikiDefiniowane()
                    End If
                    If Znaczniki_Paski.sb_PaskiZewnetrzne.Value Then
                        RysujBrodzikiZewnetrzne()
                    End If
                End If
            End If


            If (Form_Glowna.ButtonX_ZnacznikiWycinka.Checked) Then
                RysujPasekPionowy(aktualnaStronaNakladu)
            End If


            ' Runs before the register, brutto and netto mark helpers that follow it.
            Oblicz_NajdluzszySpad_NajdluzszyZnacznik()

            RysujPasery()

            RysujZnacznikiBrutto(aktualnaStronaNakladu, Komplet)
            RysujZnacznikiNetto(aktualnaStronaNakladu, Komplet)


            If (Form_Glowna.ButtonX_ZnacznikiOpis.Checked) Then
                ' The description text is prepared for this side and Komplet. _pageDescription is
                ' then cleared before DodajOpis adds the text to the page.
                PrzygotujOpis(0, Komplet, aktualnaStronaNakladu) 'przygotowanie tekstu opisu
                _pageDescription = ""
                DodajOpis()                 'dodanie tekstu opisu
            End If


            ' A cancel raised while drawing skips the cut-mark and second register-mark passes but
            ' not the rest of the page.
            If (Form_Glowna.ButtonX_ZnacznikiWycinka.Checked And Not IsProcessingCanceled) Then
                RysujZnacznikiWycinki(aktualnaStronaNakladu)
            End If

            If (Form_Glowna.ButtonX_ZnacznikiPasery2.Checked And Not IsProcessingCanceled) Then
                RysujPasery2()
            End If
            If Form_Opcje.SB_PaskiDensytometryczneNad.Value Then
                If Form_Glowna.ButtonX_ZnacznikiPaski.Checked Then
                    If Not Znaczniki_Paski.sb_PaskiZewnetrzne.Value Then
                        RysujBrodzikiDefiniowane()
                    End If
                    If Znaczniki_Paski.sb_PaskiZewnetrzne.Value Then
                        RysujBrodzikiZewnetrzne()
                    End If
                End If
            End If

            ' Side marks are drawn only in digital mode. KeyPoint is compared against the four
            ' edge items, and each match adds one marker letter.
            If (Not Form_Glowna.RB_TrybOffsetowy.Value) Then
                ''wykrojniki bocznych znacznikow
                If (Form_Glowna.ButtonX_ZnacznikiWycinarek.Checked) Then

                    ' Without the both-sides option only side 1 gets a marker.
                    If Not Znaczniki_UCHIDA.UCHIDA_SB_RysujNaObuStronachArkusza(ConfigRevision) Then
                        If (aktualnaStronaNakladu = 1) Then
                            If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemTop.Symbol Then
                                RysujZnacznikUchida("G")
                            End If
                            If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemLeft.Symbol Then
                                RysujZnacznikUchida("L")
                            End If
                            If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemBottom.Symbol Then
                                RysujZnacznikUchida("D")
                            End If
                            If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemRight.Symbol Then
                                RysujZnacznikUchida("P")
                            End If
                        End If
                    End If
                    ' With the both-sides option, side 2 gets the opposite letter of each pair,
                    ' G/D and L/P. Example: KeyPoint at itemLeft draws "L" on side 1 and "P" on
                    ' side 2.
                    If Znaczniki_UCHIDA.UCHIDA_SB_RysujNaObuStronachArkusza(ConfigRevision) Then
                        If (aktualnaStronaNakladu = 1) Then
                            If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemTop.Symbol Then
                                RysujZnacznikUchida("G")
                            End If
                            If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemLeft.Symbol Then
                                RysujZnacznikUchida("L")
                            End If
                            If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemBottom.Symbol Then
                                RysujZnacznikUchida("D")
                            End If
                            If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemRight.Symbol Then
                                RysujZnacznikUchida("P")
                            End If
                        End If
                        If (aktualnaStronaNakladu = 2) Then
                            If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemTop.Symbol Then
                                RysujZnacznikUchida("D")
                            End If
                            If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemLeft.Symbol Then
                                RysujZnacznikUchida("P")
                            End If
                            If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemBottom.Symbol Then
                                RysujZnacznikUchida("G")
                            End If
                            If Form_Glowna.KeyPoint.Symbol = Form_Glowna.itemRight.Symbol Then
                                RysujZnacznikUchida("L")
                            End If
                        End If
                    End If


                End If
            End If

            ' Top-layer counterpart of the earlier mockup call. It runs only when the "Najwyzej"
            ' option is set.
            If (Form_Glowna.RB_TrybOffsetowy.Value) Then
                If (Form_Glowna.sb_RozmiarMakiety.Checked) Then
                If (Form_Glowna.RB_MakietaNajwyzej.Value) Then
                    RysujMakiete(aktualnaStronaNakladu)
                End If
                End If

            End If
            If (Not Form_Glowna.RB_TrybOffsetowy.Value) Then
            If (Form_Glowna.SB_DodajMakieteCyfra.Value) Then
                If (Form_Glowna.RB_MakietaCyfraNajwyzej.Value) Then
                    RysujMakiete_cyfra(aktualnaStronaNakladu)

                End If
            End If

            End If

            RysujZnacznikiMarkiBocznej(aktualnaStronaNakladu)

            RysujZnacznikiUniwersalne(aktualnaStronaNakladu)

            ''--------------------------------------------------------------------------------
            ''Rysuje pasek poziomy na ktorym dane sa umieszczone... 
            ''--------------------------------------------------------------------------------


            If (Form_Glowna.sb_PokazujArkusz.Value) Then
                RysujPasekPoziomy(SourcePage)
            End If

            Dim X = SourcePage.Dimensions
            ' Recomputed per side after all marks are placed, so it sees this side's margins.
            ComputeLimitsFromSheet(aktualnaStronaNakladu)

            If (DecorationsEnabled) Then

                RysowanieSiatkiMM()

            End If


            ' Skipped for the true-preview output, which goes to a file. The stream output gets
            ' the last-cut drawing, plus technology marks unless the mockup-size toggle is on.
            If (Not Form_Glowna.btn_PreviewTrueI.Checked) Then

                RysowanieOstatniejScinki(aktualnaStronaNakladu)
                ''narysowanie marek technologicznych w przypadku normalnej makiety
                ''niezaleznie od tego czy zostala narysowana tylko makieta czy cala plyta
                If (Not Form_Glowna.sb_RozmiarMakiety.Checked) Then
                    RysowanieMarek(_Width, _Height, 1)
                End If
            End If


            ' Die-cut overlay, single-sided only, shown when the display toggle is on and the
            ' die-cut text box is not empty. Page 1 is imported using ProcessingStatusText as the
            ' source file.
            If Form_Glowna.ButtonX_Jednostronny.Checked And Form_Glowna.sb_PokazujWykrojnik.Value And Form_Glowna.DieCutText.Text <> "" Then

                Dim importPagetest As New ImportedPageContents(ProcessingStatusText, 1)


                ' X centres the imported page: (page width - TrimOffsetLeft) / 2.
                Dim X_Skl As Single = ((PaddingTop * UnitScale) - TrimOffsetLeft) / 2
                ' Y starts below the top margin plus gripper clearance. It then adds half of the
                ' remaining paper height minus TrimOffsetTop, which centres the page vertically on
                ' the paper below the gripper. Example: margin 5, clearance 10 and paper 500 give
                ' 15 units plus half of (490 units - TrimOffsetTop).
                Dim Y_Skl As Single = ((My.Settings.MarginesGorny + GripperClearance) * UnitScale)
                Y_Skl += ((PaperHeightAdjust - GripperClearance) * UnitScale - TrimOffsetTop) / 2

                ' Scale 1.0, and all four clips at zero, so the imported page is shown whole and
                ' unscaled.
                Dim importareaSklejka As New ImportedPageArea(importPagetest, X_Skl, Y_Skl, 1.0)
                importareaSklejka.Contents.ClipLeft = 0
                importareaSklejka.Contents.ClipRight = 0
                importareaSklejka.Contents.ClipTop = 0
                importareaSklejka.Contents.ClipBottom = 0
                SourcePage.Elements.Add(importareaSklejka)

            End If

            ' ZMB markers show strips where the content area set by the margins extends beyond the
            ' paper edge on the plate. Each strip is outlined and then hatched.
            If (Form_Glowna.RB_TrybOffsetowy.Value And Form_Glowna.sb_PokazujArkusz.Value) Then

                ''Kolory do znacznikow ZMB
                Dim clrZnak As ceTe.DynamicPDF.Color = New CmykColor(0.75, 1, 0, 0)
                Dim clrZnak2 As ceTe.DynamicPDF.Color = New CmykColor(0.5, 1, 0, 0)
                ' Distance from the paper's left edge back to the left margin. It is positive when
                ' content starts left of the paper. Example: paper offset 155 and MarginesLewy 145
                ' give 10.
                Dim Lewo_korekt As Single = (Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2 - My.Settings.MarginesLewy
                ' This reduces to MarginesPrawy minus the paper offset. It is negative when
                ' content reaches past the paper's right edge. Example: 145 - 155 = -10.
                Dim Prawo_korekt As Single = Form_Glowna.NUD_RPlyty_Szer_I.Value - ((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) - (Form_Glowna.NUD_RPlyty_Szer_I.Value - My.Settings.MarginesPrawy)
                Dim posX, posY, rozmX, Rozmy As Single
                If (Lewo_korekt > 0) Then
                    posX = CSng(((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * UnitScale)
                    posY = My.Settings.MarginesGorny * UnitScale
                    ' The negative width draws the strip leftward from the paper edge, covering
                    ' the overhang.
                    rozmX = -Lewo_korekt * UnitScale
                    Rozmy = PaperHeightAdjust * UnitScale
                    SourcePage.Elements.Add(New Rectangle(posX, posY, rozmX, Rozmy, clrZnak, 1, LineStyle.Solid))


                    '''''Przerywani ECUT, po obu stronach
                    Dim valx As Integer = 0
                    ' Hatch lines stop 3 units short of each end and are spaced 3 * UnitScale
                    ' apart. CInt rounds the positions to whole units.
                    Dim MinkX As Integer = CInt(posY + 3)
                    Dim MaxkX As Integer = CInt(posY + Rozmy - 3)
                    Dim StepX As Integer = CInt(3 * UnitScale)
                    For valx = MinkX To MaxkX Step StepX

                        ''Left Mark (cicie)
                        SourcePage.Elements.Add(New Line(posX, valx, posX + rozmX, valx, CSng(1 * UnitScale), clrZnak2, LineStyle.Solid))

                    Next

                End If
                If (Prawo_korekt < 0) Then
                    ' The strip starts at the paper's right edge and, with Prawo_korekt negated,
                    ' extends right by the overhang.
                    posX = CSng((Form_Glowna.NUD_RPlyty_Szer_I.Value - ((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2)) * UnitScale)
                    posY = My.Settings.MarginesGorny * UnitScale
                    rozmX = -Prawo_korekt * UnitScale
                    Rozmy = PaperHeightAdjust * UnitScale
                    SourcePage.Elements.Add(New Rectangle(posX, posY, rozmX, Rozmy, clrZnak, 1, LineStyle.Solid))


                    '''''Przerywani ECUT, po obu stronach
                    Dim valx As Integer = 0
                    Dim MinkX As Integer = CInt(posY + 3)
                    Dim MaxkX As Integer = CInt(posY + Rozmy - 3)
                    Dim StepX As Integer = CInt(3 * UnitScale)
                    For valx = MinkX To MaxkX Step StepX

                        SourcePage.Elements.Add(New Line(posX, valx, posX + rozmX, valx, CSng(1 * UnitScale), clrZnak2, LineStyle.Solid))

                    Next

                End If
                ' Paper top y minus the top margin. It is positive when content starts above the
                ' paper. Example: paper top 270 and MarginesGorny 260 give 10.
                Dim Gora_korekt As Single = Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - (Form_Glowna.NUD_MarginesDolny_I.Value - Form_Glowna.NUD_Lapki_I.Value) - My.Settings.MarginesGorny
                If (Gora_korekt > 0) Then

                    ' The top strip is narrowed by any left or right overhang, so its corners do
                    ' not overlap the side strips drawn above.
                    posX = My.Settings.MarginesLewy * UnitScale
                    If (Lewo_korekt > 0) Then
                        posX = (My.Settings.MarginesLewy + Lewo_korekt) * UnitScale
                    End If
                    posY = My.Settings.MarginesGorny * UnitScale
                    rozmX = PaperWidthAdjust * UnitScale
                    If (Lewo_korekt > 0) Then
                        rozmX = rozmX - (Lewo_korekt * UnitScale)
                    End If
                    If (Prawo_korekt < 0) Then
                        rozmX = rozmX + (Prawo_korekt * UnitScale)
                    End If
                    Rozmy = Gora_korekt * UnitScale
                    SourcePage.Elements.Add(New Rectangle(posX, posY, rozmX, Rozmy, clrZnak, 1, LineStyle.Solid))

                    ''-----------------------------------------------------------------------------------------


                    '''''Przerywani ECUT, po obu stronach
                    Dim val As Integer = 0
                    ' The top strip is hatched with vertical lines stepped along x, where the side
                    ' strips used horizontal lines stepped along y.
                    Dim mink As Integer = CInt(posX + 3)
                    Dim maxk As Integer = CInt(posX + rozmX - 3)
                    Dim stepk As Integer = CInt(3 * UnitScale)
                    For val = mink To maxk Step stepk

                        SourcePage.Elements.Add(New Line(val, posY, val, posY + Rozmy, CSng(1 * UnitScale), clrZnak2, LineStyle.Solid))

                    Next

                End If

            End If
            If (DecorationsEnabled) Then

                ' Final layer, added after every other element on this side.
                StripDrawer.ApplySheetLayout(aktualnaStronaNakladu)

            End If

            ' The page goes into the document only after all layers are drawn, so the save below
            ' includes every element.
            pdfDocWynik.Pages.Add(SourcePage)
            Try
                ' True preview writes the file at OutputDirectory. Otherwise the page is drawn
                ' into the side's stream, where any drawing exception is caught by the inner
                ' handler and never reaches the save-failure dialog.
                If Form_Glowna.btn_PreviewTrueI.Checked Then
                    SaveDocument(pdfDocWynik, OutputDirectory, False)
                Else
                    Try
                        If (aktualnaStronaNakladu > 2) Then aktualnaStronaNakladu = 2
                        pdfDocWynik.Draw(Form_Glowna.outputStreamN(aktualnaStronaNakladu))

                    Catch ex As Exception

                    End Try

                End If
            Catch ex As Exception
                ' Reports the file path and Komplet, then leaves the method. Remaining sides, the
                ' cleanup below and the cursor reset are skipped.
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_poprawnie_zapisac_pliku & " '" & OutputDirectory & " " & My.Resources.ResourceStrings.txtNie_mozna_poprawnie_zapisac_pliku_b & " " & Komplet & " " & My.Resources.ResourceStrings.txtNie_mozna_poprawnie_zapisac_pliku_c & " " & My.Resources.ResourceStrings.txtNie_mozna_poprawnie_zapisac_pliku_d & " " & My.Resources.ResourceStrings.txtOstrzezenieWakat, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "!"c, False)
                Exit Sub
            End Try
        Next aktualnaStronaNakladu

        ' After all sides, deletes every file in BasePath whose name starts with
        ' LastPageSeparator. Only a missing directory is caught and written to the console. Other
        ' IO errors propagate to the caller.
        Try
            Dim directoryName As String = BasePath + ""
            For Each filename In System.IO.Directory.GetFiles(directoryName, "LastPageSeparator*.*")

                System.IO.File.Delete(filename)
            Next

        Catch e As System.IO.DirectoryNotFoundException
            Console.WriteLine(e.Message)
        End Try

        ' Reached only after every side was written, or attempted for stream output.
        Cursor.Current = Cursors.Default


    End Sub


End Class
End Namespace
