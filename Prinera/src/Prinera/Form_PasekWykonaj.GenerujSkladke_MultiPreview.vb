' Builds one or two PDF preview pages for one row of DataGridView_Skladka_M, drawing sheet
' outlines, imposed pages and printer's marks onto a page kept in ImpositionState.SourcePage. A
' text value in the row decides whether one pass or two run. Each pass restores the saved margins
' in My.Settings and recomputes the page size into SettingsExporter.PaddingTop and PaddingLeft,
' with margin corrections for offset or digital mode. It then adds elements in a fixed order, so
' later elements draw over earlier ones. Each finished page is saved to Plik_preview<pass>.pdf or
' drawn into Form_Glowna.outputStreamM. Finally the method deletes leftover Komplet-*.ppm files
' and closes the form.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports App.Geometry
Imports Imposition
Imports PrintLayout
Imports SettingsExport
Imports SignatureDrawing

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Renders the preview for grid row Kompletm, using LayoutCalculator, ImpositionState and
    ''' SettingsExporter as shared state that the drawing routines called below also read and write.
    ''' The grid and the option controls on Form_Glowna must already be filled in. On success the
    ''' form closes itself. An early return, caused by a rotated layout or a failed save, leaves the
    ''' form open.
    ''' </summary>
    Public Sub GenerujSkladke_MultiPreview(ByVal Kompletm As Integer)


        ' An index of -1 is mapped to row 0, so every grid read below has a real row.
        If Kompletm = -1 Then
            Kompletm = 0
        End If

        Cursor.Current = Cursors.WaitCursor
        ' IsSplitPages and IsRotated are cleared before any drawing, so values left from an
        ' earlier run cannot carry over. IsRotated is tested again after imposition, and if a
        ' routine has set it by then, the method returns without saving.
        ImpositionState.IsSplitPages = False
        ' The four user margins are captured once because each pass overwrites the My.Settings
        ' margins. Restoring them at the top of every pass keeps the second pass from stacking its
        ' corrections on top of the first pass's values.
        Dim mLewy001, mPrawy001, mGorny001, mDolny001 As Single
        mLewy001 = My.Settings.MarginesLewy
        mPrawy001 = My.Settings.MarginesPrawy
        mGorny001 = My.Settings.MarginesGorny
        mDolny001 = My.Settings.MarginesDolny
        ImpositionState.IsRotated = False

        ' BuildLayout runs only for the three bindings checked here; for any other binding the
        ' existing LayoutCalculator layout is reused.
        If Form_Glowna.BI_ZeszytowaAWA.Checked Or Form_Glowna.BI_ZeszytowaANA.Checked Or Form_Glowna.BI_4Powielone.Checked Then
            LayoutCalculator.BuildLayout()
        End If
        ' These ReDim calls run for every binding and have no Preserve. They replace HalfLayoutA
        ' and ContributionTable with empty arrays sized by the current mode and the column count.
        ReDim LayoutCalculator.HalfLayoutA(LayoutCalculator.CurrentMode, LayoutCalculator.ColumnCount)
        ReDim LayoutCalculator.ContributionTable(LayoutCalculator.CurrentMode, LayoutCalculator.ColumnCount)

        _duplexPassCount = 0
        aktualna = 1
        ' The pass count comes from this row's text cell: "Tak" gives one pass and any other value
        ' gives two. For "Nie" the row index moves back by one, so the two passes cover the
        ' previous row and this row. For other values they cover this row and the next one.
        If CStr(Form_Glowna.DataGridView_Skladka_M.Item(77348, Kompletm).Value) = "Tak" Then
            _duplexPassCount = 1
        Else
            _duplexPassCount = 2
            If CStr(Form_Glowna.DataGridView_Skladka_M.Item(77348, Kompletm).Value) = "Nie" Then Kompletm -= 1

        End If

        ' Each pass renders one page. The pass number aktualna (1 or 2) selects the output file,
        ' the stream slot and the horizontal shift applied to the margins.
        For aktualna = 1 To _duplexPassCount


            My.Settings.MarginesLewy = mLewy001
            My.Settings.MarginesPrawy = mPrawy001
            My.Settings.MarginesGorny = mGorny001
            My.Settings.MarginesDolny = mDolny001

            ' The row advances by aktualna - 1, so pass 1 keeps Kompletm and pass 2 adds one.
            ' Example: for a "Nie" value on row 5, the earlier decrement gives row 4 on pass 1 and
            ' row 5 on pass 2.
            Kompletm += aktualna - 1
            ' Offset mode. PaddingTop is used as the page width and PaddingLeft as the page height
            ' throughout, as the Page construction further down shows.
            If Form_Glowna.RB_TrybOffsetowy.Value Then
                ' Without the sheet view the page is exactly the paper size, so all margins and
                ' both sheet corrections are zero.
                If Not Form_Glowna.sb_PokazujArkusz.Value Then
                    SettingsExporter.PaddingTop = ImpositionState.PaperWidthAdjust
                    SettingsExporter.PaddingLeft = ImpositionState.PaperHeightAdjust
                    My.Settings.MarginesLewy = 0
                    My.Settings.MarginesPrawy = 0
                    My.Settings.MarginesDolny = 0
                    My.Settings.MarginesGorny = 0


                    korektaH_prev_plyta = 0
                    korektaV_prev_plyta = 0

                Else
                    ' With the sheet view the page is the plate size, or the Final_HPZ by
                    ' Final_VPZ size when the mockup-size option is checked.
                    If Form_Glowna.sb_RozmiarMakiety.Checked = False Then
                        SettingsExporter.PaddingTop = Form_Glowna.NUD_RPlyty_Szer_I.Value
                        SettingsExporter.PaddingLeft = Form_Glowna.NUD_RPlyty_Wys_I.Value
                    End If

                    If Form_Glowna.sb_RozmiarMakiety.Checked = True Then
                        SettingsExporter.PaddingTop = Form_Glowna.Final_HPZ
                        SettingsExporter.PaddingLeft = Form_Glowna.Final_VPZ
                    End If
                    ' korektaH_prev_plyta centres the paper horizontally, and korektaV_prev_plyta
                    ' puts the whole vertical slack above the paper. Example: a page of 1000 x
                    ' 700, paper of 700 x 500 and all margins 10 give korektaH = (1000 - 700 - 10
                    ' - 10) / 2 = 140 and korektaV = 700 - 500 - 10 - 10 = 180.
                    korektaH_prev_plyta = (SettingsExporter.PaddingTop - ImpositionState.PaperWidthAdjust - My.Settings.MarginesPrawy - My.Settings.MarginesLewy) / 2
                    korektaV_prev_plyta = SettingsExporter.PaddingLeft - ImpositionState.PaperHeightAdjust - My.Settings.MarginesGorny - My.Settings.MarginesDolny

                    ' With the print-area option, the vertical correction is reduced by
                    ' NUD_MarginesDolny_I so that this bottom band stays clear.
                    If Form_Glowna.sb_PoleZadruku.Checked = True Then
                        korektaV_prev_plyta -= Form_Glowna.NUD_MarginesDolny_I.Value
                    End If

                    ' Left and right both grow by the centring correction. The pass's shift
                    ' (nud_PNP on pass 1, nud_PP on pass 2) is then added to the left and
                    ' subtracted from the right, which moves content sideways while keeping their
                    ' sum. Example: korektaH 140, margins 10 and a shift of 5 give left 155 and
                    ' right 145. The top grows by the vertical correction; the bottom keeps its
                    ' value.
                    If aktualna = 1 Then


                        My.Settings.MarginesLewy = My.Settings.MarginesLewy + korektaH_prev_plyta + Form_PrzesuniecieLP_na_plycie.nud_PNP.Value
                        My.Settings.MarginesPrawy = My.Settings.MarginesPrawy + korektaH_prev_plyta - Form_PrzesuniecieLP_na_plycie.nud_PNP.Value
                        My.Settings.MarginesGorny = My.Settings.MarginesGorny + korektaV_prev_plyta
                    End If
                    If aktualna = 2 Then
                        My.Settings.MarginesLewy = My.Settings.MarginesLewy + korektaH_prev_plyta + Form_PrzesuniecieLP_na_plycie.nud_PP.Value
                        My.Settings.MarginesPrawy = My.Settings.MarginesPrawy + korektaH_prev_plyta - Form_PrzesuniecieLP_na_plycie.nud_PP.Value
                        My.Settings.MarginesGorny = My.Settings.MarginesGorny + korektaV_prev_plyta
                    End If


                End If
            End If
            ' Digital mode. Without an explicit paper size, the page is the paper plus all four
            ' margins. With one, each positive width or height overrides the paper's dimension,
            ' and a zero falls back to PaperWidthAdjust or PaperHeightAdjust.
            If Not Form_Glowna.RB_TrybOffsetowy.Value Then
                If Not Form_Glowna.SB_PZ_CyfraPapier.Value Then
                    SettingsExporter.PaddingTop = ImpositionState.PaperWidthAdjust + My.Settings.MarginesPrawy + My.Settings.MarginesLewy
                    SettingsExporter.PaddingLeft = ImpositionState.PaperHeightAdjust + My.Settings.MarginesDolny + My.Settings.MarginesGorny
                End If
                If Form_Glowna.SB_PZ_CyfraPapier.Value Then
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
                ' With an explicit paper size, the margins are replaced by the stored odd-side
                ' offsets for "Bez zmian" and "Tak" rows, and by the even-side offsets for "Nie"
                ' rows. A zero dimension zeroes the matching margin pair. The value is read from
                ' this pass's row, so the two passes can use different sides.
                If (CStr(Form_Glowna.DataGridView_Skladka_M.Item(77348, Kompletm).Value) = "Bez zmian" Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(77348, Kompletm).Value) = "Tak") AndAlso Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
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
                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(77348, Kompletm).Value) = "Nie" AndAlso Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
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
            ' Page size in output units: SettingsExporter.UnitScale converts from the user's unit.
            ' Example: PaddingTop 320 with UnitScale 2 gives HPZ 640.
            Dim HPZ As Single = SettingsExporter.PaddingTop * SettingsExporter.UnitScale
            Dim VPZ As Single = SettingsExporter.PaddingLeft * SettingsExporter.UnitScale
            ' row_no passes the cell through Val, so a non-numeric cell becomes "0" instead of
            ' raising an error. sumchar and grzbiet read the same cell: sumchar is compared as
            ' text, and grzbiet is converted with Val later.
            Dim row_no As String = Val(Form_Glowna.DataGridView_Skladka_M.Item(81086, Kompletm).Value)
            Dim sumchar As String = Form_Glowna.DataGridView_Skladka_M.Item(39390, Kompletm).Value
            Dim czykleimy As String = Form_Glowna.DataGridView_Skladka_M.Item(77348, Kompletm).Value
            Dim grzbiet As String = Form_Glowna.DataGridView_Skladka_M.Item(39390, Kompletm).Value
            Dim WygID As String = Form_Glowna.DataGridView_Skladka_M.Item(76618, Kompletm).Value
            ' Each pass writes its own file, Plik_preview1.pdf or Plik_preview2.pdf. The path is
            ' shared through Form_Glowna.aktualny_preview and ImpositionState.OutputDirectory.
            Form_Glowna.aktualny_preview = SettingsExporter.BasePath & "\Plik_preview" & aktualna & ".pdf"
            ImpositionState.OutputDirectory = Form_Glowna.aktualny_preview




            ''''''''''''''''''''' WSTAWIANIE STRONY DO PLIKU PDF ''''''''''''''''''''
            Dim pdfDocument As New ceTe.DynamicPDF.Document()

            ' The page lives in ImpositionState.SourcePage, where every drawing routine called
            ' below adds its elements. It is created with a zero margin, so element coordinates
            ' are page coordinates.
            ImpositionState.SourcePage = New ceTe.DynamicPDF.Page(HPZ, VPZ, 0)
            '*************************KOLORY W CMYK ***
            Dim cmykBlack As New CmykColor(0F, 0F, 0F, 0.0F)
            ' Colours for the sheet drawing below: cmykCR2 fills the paper or background, cmykCB2
            ' draws centre lines, cmykCB outlines the selected range, and cmykCR and cmykCR1 draw
            ' the plate and its margin bands.
            Dim cmykCB As New CmykColor(0F, 1.0F, 1.0F, 0.1F)
            Dim cmykCB2 As New CmykColor(0.0F, 0.0F, 0.3F, 0.3F)
            Dim cmykCR As New CmykColor(0.73F, 0.0F, 0.24F, 0.0F)
            Dim cmykCR1 As New CmykColor(0.73F, 0.0F, 0.24F, 0.1F)
            Dim cmykCR2 As New CmykColor(0.0F, 0.0F, 0.05F, 0.0F)
            Dim cmykCR21 As New CmykColor(0.0F, 0.0F, 0.05F, 0.07F)
            ' For a digital preview with decorations, a filled background and a centre cross are
            ' added first, so everything else draws above them.
            If SettingsExporter.DecorationsEnabled = True And Form_Glowna.SB_PZ_CyfraPapier.Value = True And Not Form_Glowna.RB_TrybOffsetowy.Value Then
                ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(0, 0, HPZ, VPZ, 0, cmykCR2))
                ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(HPZ / 2, 0, HPZ / 2, VPZ, 0.5, cmykCB2))
                ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, VPZ / 2, HPZ, VPZ / 2, 0.5, cmykCB2))
            End If
            ' Elements draw in the order they are added. The mockup is therefore placed under the
            ' content here, unless the topmost option is set; in that case the same routine runs
            ' near the end of the pass instead.
            If Form_Glowna.RB_TrybOffsetowy.Value Then
                If Form_Glowna.sb_RozmiarMakiety.Checked = True Then
                    If Not Form_Glowna.RB_MakietaNajwyzej.Value Then
                        RysujMakiete(aktualna)
                    End If
                End If
            End If

            If Not Form_Glowna.RB_TrybOffsetowy.Value Then

                If Form_Glowna.SB_DodajMakieteCyfra.Value = True Then
                    If Not Form_Glowna.RB_MakietaCyfraNajwyzej.Value Then
                        RysujMakiete_cyfra(aktualna)
                    End If
                End If
            End If


            ' This row's columns are loaded into LayoutCalculator, and its edge offsets are
            ' recomputed, before any imposition or mark routine reads them.
            LayoutCalculator.LoadContributionColumn(Kompletm)
            LayoutCalculator.LoadGridColumn(Kompletm)
            LayoutCalculator.UpdateEdgeOffsets()

            ' Sheet view in offset mode. Without the mockup size, it draws the plate rectangle,
            ' the bottom-margin bands, the paper rectangle with its Lapki strip, and centre lines
            ' through the paper.
            If Form_Glowna.RB_TrybOffsetowy.Value And Form_Glowna.sb_PokazujArkusz.Value Then
                If Not Form_Glowna.sb_RozmiarMakiety.Checked Then
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(0, 0, Form_Glowna.NUD_RPlyty_Szer_I.Value * SettingsExporter.UnitScale, Form_Glowna.NUD_RPlyty_Wys_I.Value * SettingsExporter.UnitScale, 0, cmykCR))
                    ' Both bands use the NUD_MarginesDolny_I height: the first sits at the far end
                    ' of the plate height, the second at its origin edge.
                    If Form_Glowna.NUD_MarginesDolny_I.Value > 0 Then
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(0, (Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value) * SettingsExporter.UnitScale, Form_Glowna.NUD_RPlyty_Szer_I.Value * SettingsExporter.UnitScale, Form_Glowna.NUD_MarginesDolny_I.Value * SettingsExporter.UnitScale, 0, cmykCR1))
                    End If
                    If Form_Glowna.NUD_MarginesDolny_I.Value > 0 Then
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(0, 0, Form_Glowna.NUD_RPlyty_Szer_I.Value * SettingsExporter.UnitScale, Form_Glowna.NUD_MarginesDolny_I.Value * SettingsExporter.UnitScale, 0, cmykCR1))
                    End If
                    ' The paper is centred horizontally and sits above the bottom margin, raised
                    ' by NUD_Lapki_I. Example: a plate of 1000 x 700, paper of 700 x 500, bottom
                    ' margin 20 and Lapki 10 give x = 150 and y = 700 - 500 - 20 + 10 = 190.
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * SettingsExporter.UnitScale, ((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) * SettingsExporter.UnitScale), Form_Glowna.NUD_RPapieru_Szer_I.Value * SettingsExporter.UnitScale, Form_Glowna.NUD_RPapieru_Wys_I.Value * SettingsExporter.UnitScale, 0, cmykCR2))
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * SettingsExporter.UnitScale, ((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) * SettingsExporter.UnitScale), Form_Glowna.NUD_RPapieru_Szer_I.Value * SettingsExporter.UnitScale, Form_Glowna.NUD_Lapki_I.Value * SettingsExporter.UnitScale, 0, cmykCR21))
                    If Form_Glowna.NUD_Lapki_I.Value > 0 Then
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * SettingsExporter.UnitScale, ((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_Lapki_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) * SettingsExporter.UnitScale), Form_Glowna.NUD_RPapieru_Szer_I.Value * SettingsExporter.UnitScale, Form_Glowna.NUD_Lapki_I.Value * SettingsExporter.UnitScale, 0, cmykCR21))
                    End If

                    ' The vertical line runs at the plate's horizontal centre over the full paper
                    ' height. The horizontal line crosses the paper at half its height.
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((Form_Glowna.NUD_RPlyty_Szer_I.Value / 2) * SettingsExporter.UnitScale, ((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) * SettingsExporter.UnitScale), (Form_Glowna.NUD_RPlyty_Szer_I.Value / 2) * SettingsExporter.UnitScale, (Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) * SettingsExporter.UnitScale, 0.5, cmykCB2))
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * SettingsExporter.UnitScale, (((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) + (Form_Glowna.NUD_RPapieru_Wys_I.Value / 2)) * SettingsExporter.UnitScale), (((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) + Form_Glowna.NUD_RPapieru_Szer_I.Value) * SettingsExporter.UnitScale, (((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) + (Form_Glowna.NUD_RPapieru_Wys_I.Value / 2)) * SettingsExporter.UnitScale), 0.5, cmykCB2))

                    '*************************zaznaczenie zakresu arkusza *************************************
                    If Form_Glowna.sb_RozmiarPlyty.Checked Or Form_Glowna.sb_RozmiarPapieru.Checked Or Form_Glowna.sb_RozmiarPapieruChwyt.Checked Or Form_Glowna.sb_RozmiarMakiety.Checked Then
                        ' The range rectangle sits at this pass's corrections and measures
                        ' Final_HPZ by Final_VPZ, drawn the same way on both passes.
                        If aktualna = 1 Then
                            ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle((korektaH_prev_plyta) * SettingsExporter.UnitScale, (korektaV_prev_plyta) * SettingsExporter.UnitScale, Form_Glowna.Final_HPZ * SettingsExporter.UnitScale, Form_Glowna.Final_VPZ * SettingsExporter.UnitScale, cmykCB, (0.5 * SettingsExporter.UnitScale), ceTe.DynamicPDF.LineStyle.Solid))

                        End If
                        If aktualna = 2 Then
                            ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle((korektaH_prev_plyta) * SettingsExporter.UnitScale, (korektaV_prev_plyta) * SettingsExporter.UnitScale, Form_Glowna.Final_HPZ * SettingsExporter.UnitScale, Form_Glowna.Final_VPZ * SettingsExporter.UnitScale, cmykCB, (0.5 * SettingsExporter.UnitScale), ceTe.DynamicPDF.LineStyle.Solid))

                        End If
                    End If
                    If Form_Glowna.sb_PoleZadruku.Checked Then
                        ' The ZMB switch decides whether the print-area outline stays at the
                        ' centring correction or also moves by this pass's shift, matching the
                        ' margin shift applied earlier.
                        If Form_Glowna.sb_PoleZadruku_ZMB.Value Then
                            If aktualna = 1 Then
                                ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle((korektaH_prev_plyta) * SettingsExporter.UnitScale, (korektaV_prev_plyta) * SettingsExporter.UnitScale, Form_Glowna.Final_HPZ * SettingsExporter.UnitScale, Form_Glowna.Final_VPZ * SettingsExporter.UnitScale, cmykCB, (0.5 * SettingsExporter.UnitScale), ceTe.DynamicPDF.LineStyle.Solid))
                            End If
                            If aktualna = 2 Then
                                ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle((korektaH_prev_plyta) * SettingsExporter.UnitScale, (korektaV_prev_plyta) * SettingsExporter.UnitScale, Form_Glowna.Final_HPZ * SettingsExporter.UnitScale, Form_Glowna.Final_VPZ * SettingsExporter.UnitScale, cmykCB, (0.5 * SettingsExporter.UnitScale), ceTe.DynamicPDF.LineStyle.Solid))
                            End If
                        Else
                            If aktualna = 1 Then
                                ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle((korektaH_prev_plyta + Form_PrzesuniecieLP_na_plycie.nud_PNP.Value) * SettingsExporter.UnitScale, (korektaV_prev_plyta) * SettingsExporter.UnitScale, Form_Glowna.Final_HPZ * SettingsExporter.UnitScale, Form_Glowna.Final_VPZ * SettingsExporter.UnitScale, cmykCB, (0.5 * SettingsExporter.UnitScale), ceTe.DynamicPDF.LineStyle.Solid))
                            End If
                            If aktualna = 2 Then
                                ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle((korektaH_prev_plyta + Form_PrzesuniecieLP_na_plycie.nud_PP.Value) * SettingsExporter.UnitScale, (korektaV_prev_plyta) * SettingsExporter.UnitScale, Form_Glowna.Final_HPZ * SettingsExporter.UnitScale, Form_Glowna.Final_VPZ * SettingsExporter.UnitScale, cmykCB, (0.5 * SettingsExporter.UnitScale), ceTe.DynamicPDF.LineStyle.Solid))
                            End If
                        End If
                    End If
                    If Form_Glowna.sb_PoleZadrukuChwyt.Checked Then

                        ' The same choice applies to the print area with grip, controlled by its
                        ' own ZMB switch.
                        If Form_Glowna.sb_PoleZadrukuChwyt_ZMB.Value Then
                            If aktualna = 1 Then
                                ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle((korektaH_prev_plyta) * SettingsExporter.UnitScale, (korektaV_prev_plyta) * SettingsExporter.UnitScale, Form_Glowna.Final_HPZ * SettingsExporter.UnitScale, Form_Glowna.Final_VPZ * SettingsExporter.UnitScale, cmykCB, (0.5 * SettingsExporter.UnitScale), ceTe.DynamicPDF.LineStyle.Solid))
                            End If
                            If aktualna = 2 Then
                                ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle((korektaH_prev_plyta) * SettingsExporter.UnitScale, (korektaV_prev_plyta) * SettingsExporter.UnitScale, Form_Glowna.Final_HPZ * SettingsExporter.UnitScale, Form_Glowna.Final_VPZ * SettingsExporter.UnitScale, cmykCB, (0.5 * SettingsExporter.UnitScale), ceTe.DynamicPDF.LineStyle.Solid))
                            End If
                        Else
                            If aktualna = 1 Then
                                ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle((korektaH_prev_plyta + Form_PrzesuniecieLP_na_plycie.nud_PNP.Value) * SettingsExporter.UnitScale, (korektaV_prev_plyta) * SettingsExporter.UnitScale, Form_Glowna.Final_HPZ * SettingsExporter.UnitScale, Form_Glowna.Final_VPZ * SettingsExporter.UnitScale, cmykCB, (0.5 * SettingsExporter.UnitScale), ceTe.DynamicPDF.LineStyle.Solid))
                            End If
                            If aktualna = 2 Then
                                ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle((korektaH_prev_plyta + Form_PrzesuniecieLP_na_plycie.nud_PP.Value) * SettingsExporter.UnitScale, (korektaV_prev_plyta) * SettingsExporter.UnitScale, Form_Glowna.Final_HPZ * SettingsExporter.UnitScale, Form_Glowna.Final_VPZ * SettingsExporter.UnitScale, cmykCB, (0.5 * SettingsExporter.UnitScale), ceTe.DynamicPDF.LineStyle.Solid))
                            End If
                        End If
                    End If
                    '****************************** Koniec rysowania arkusza
                Else
                    ' With the mockup size, the plate is centred horizontally within Final_HPZ and
                    ' aligned to the far end of Final_VPZ. The paper uses the same vertical rule
                    ' as in the plate view: height, bottom margin and Lapki.
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle((((Form_Glowna.Final_HPZ - Form_Glowna.NUD_RPlyty_Szer_I.Value) / 2)) * SettingsExporter.UnitScale, ((Form_Glowna.Final_VPZ - Form_Glowna.NUD_RPlyty_Wys_I.Value)) * SettingsExporter.UnitScale, Form_Glowna.NUD_RPlyty_Szer_I.Value * SettingsExporter.UnitScale, Form_Glowna.NUD_RPlyty_Wys_I.Value * SettingsExporter.UnitScale, cmykCR, 1))
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle((((Form_Glowna.Final_HPZ - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2)) * SettingsExporter.UnitScale, ((Form_Glowna.Final_VPZ - Form_Glowna.NUD_RPapieru_Wys_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value)) * SettingsExporter.UnitScale, Form_Glowna.NUD_RPapieru_Szer_I.Value * SettingsExporter.UnitScale, Form_Glowna.NUD_RPapieru_Wys_I.Value * SettingsExporter.UnitScale, cmykCB2, 1))
                End If
            End If
            ' The shift axes use the final page size and the pass number.
            RysowanieOsiPrzesuniecia(HPZ, VPZ, aktualna)
            If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                RysujPapier()
            End If
            '****************** dodawanie znaczników
            If Form_Glowna.DataGridView_Skladka_M.Item(101676, Kompletm).Value = My.Resources.ResourceStrings.txtTak Then
                Strona_wylaczona = True
            Else
                Strona_wylaczona = False

            End If
            ' Page imposition is skipped when LayoutCalculator reports a full sheet.
            If LayoutCalculator.IsFullSheet = False Then
                WykonajImpozycje_Multi(Kompletm)
            End If

            ' Density strips are added here, under the marks, unless SB_PaskiDensytometryczneNad
            ' asks for them on top; in that case the same pair of calls runs after the marks. The
            ' external-strip switch picks exactly one of the two routines.
            If Form_Opcje.SB_PaskiDensytometryczneNad.Value = False And Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True Then
                If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = False Then
                    RysujBrodzikiDefiniowane()
                End If
                If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = True Then
                    RysujBrodzikiZewnetrzne()
                End If
            End If


            ' If a routine has set IsRotated by now, the method returns without saving this page.
            ' It also skips any second pass, the temp-file deletion and closing the form.
            If ImpositionState.IsRotated Then
                pdfDocument = Nothing
                ImpositionState.SourcePage = Nothing
                Exit Sub

            End If

            If Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = True Then
                RysujPasekPionowy(Kompletm)
            End If

            Oblicz_NajdluzszySpad_NajdluzszyZnacznik()

            RysujPasery()

            ' The description is built from three cells of the row and is added only when
            ' _pageDescription is non-empty after PrzygotujOpis runs.
            If Form_Glowna.ButtonX_ZnacznikiOpis.Checked = True Then
                PrzygotujOpis(Form_Glowna.DataGridView_Skladka_M.Item(81086, Kompletm).Value, Form_Glowna.DataGridView_Skladka_M.Item(39390, Kompletm).Value, (Form_Glowna.DataGridView_Skladka_M.Item(77348, Kompletm).Value))
                If _pageDescription <> "" Then
                    DodajOpis()
                End If
            End If

            RysujPasery2()
            ' Gross and net marks receive the pass number as well as the row.
            If Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True Then
                RysujZnacznikiBrutto(aktualna, Kompletm)
            End If
            If Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True Then
                RysujZnacznikiNetto(aktualna, Kompletm)
            End If
            If Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = True Then
                RysujZnacznikiWycinki(Kompletm)
            End If

            If Form_Opcje.SB_PaskiDensytometryczneNad.Value = True And Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True Then
                If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = False Then
                    RysujBrodzikiDefiniowane()
                End If
                If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = True Then
                    RysujBrodzikiZewnetrzne()
                End If
            End If
            ' Signature strips depend on the binding and the row's text values: "Bez zmian" gives
            ' glue strips, "Nie" gives seal strips, and "Tak" gives glue strips labelled with the
            ' first three characters of WygID. AOA binding converts the spine cell with Val; the
            ' other two bindings pass row_no, which already went through Val.
            If Form_Glowna.ButtonX_ZnacznikiSygnaturaG.Checked Then
                ' The current row is stored in a shared counter before the strip routines run.
                licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet = Kompletm

                If Form_Glowna.BI_KlejonaAOA.Checked And czykleimy = "Bez zmian" Then EdgeSignatureDrawer.PrintGlueStrips(Val(grzbiet))
                If Form_Glowna.BI_KlejonaAOA.Checked And czykleimy = "Nie" Then EdgeSignatureDrawer.PrintSealStrips(Val(grzbiet))
                If Form_Glowna.BI_KlejonaAOA.Checked And czykleimy = "Tak" Then EdgeSignatureDrawer.PrintGlueStripsWithText(Val(grzbiet), Strings.Left(WygID, 3))
                ' For SzytoKlejona, sumchar may also be "Bez zmian" followed by the txtNnawias
                ' resource text.
                If Form_Glowna.BI_SzytoKlejona.Checked And (sumchar = "Bez zmian" Or sumchar = "Bez zmian" & My.Resources.ResourceStrings.txtNnawias) And czykleimy = "Bez zmian" Then EdgeSignatureDrawer.PrintGlueStrips(row_no)
                If Form_Glowna.BI_SzytoKlejona.Checked And (sumchar = "Bez zmian" Or sumchar = "Bez zmian" & My.Resources.ResourceStrings.txtNnawias) And czykleimy = "Tak" Then EdgeSignatureDrawer.PrintGlueStripsWithText(row_no, Strings.Left(WygID, 3))
                If Form_Glowna.BI_SzytoKlejona4.Checked And sumchar = "Bez zmian" And czykleimy = "Bez zmian" Then EdgeSignatureDrawer.PrintGlueStrips(row_no)
                If Form_Glowna.BI_SzytoKlejona4.Checked And sumchar = "Bez zmian" And czykleimy = "Nie" Then EdgeSignatureDrawer.PrintSealStrips(row_no)
            End If


            ' A group size of 12 adds a separate set of cut marks.
            If LayoutCalculator.GroupSize = 12 Then RysujZnacznikiWycinki_na12(Kompletm)
            ' Cross-fold marks run once for each of the three bindings that is checked.
            If Form_Glowna.ButtonX_ZnacznikiFalcowanie.Checked = True Then
                If Form_Glowna.BI_KlejonaAOA.Checked Then RysujZnacznikiLamaniaKrzyzowego(czykleimy, Form_Glowna.DataGridView_Skladka_M.Item(76618, Kompletm).Value)
                If Form_Glowna.BI_SzytoKlejona.Checked Then RysujZnacznikiLamaniaKrzyzowego(czykleimy, Form_Glowna.DataGridView_Skladka_M.Item(76618, Kompletm).Value)
                If Form_Glowna.BI_ZeszytowaAWA.Checked Then RysujZnacznikiLamaniaKrzyzowego(czykleimy, Form_Glowna.DataGridView_Skladka_M.Item(76618, Kompletm).Value)
            End If
            ' This is the topmost mockup, the counterpart of the earlier under-content call.
            If Form_Glowna.RB_TrybOffsetowy.Value And Form_Glowna.sb_RozmiarMakiety.Checked Then
                If Form_Glowna.RB_MakietaNajwyzej.Value Then
                    RysujMakiete(aktualna)
                End If
            End If

            If Not Form_Glowna.RB_TrybOffsetowy.Value Then
                If Form_Glowna.SB_DodajMakieteCyfra.Value = True Then
                    If Form_Glowna.RB_MakietaCyfraNajwyzej.Value Then
                        RysujMakiete_cyfra(aktualna)
                    End If
                End If
            End If

            RysujZnacznikiMarkiBocznej(aktualna)
            RysujZnacznikiUniwersalne(aktualna)


            ' The horizontal strip is drawn only in the sheet view.
            If Form_Glowna.sb_PokazujArkusz.Value Then RysujPasekPoziomy(ImpositionState.SourcePage)

            ' Margins for drawing are reloaded before the optional grid, which appears only when
            ' decorations are enabled.
            SettingsExporter.Wczytaj_Marginesy_Draw()
            If SettingsExporter.DecorationsEnabled Then RysowanieSiatkiMM()
            ' When the true-preview button is off, the last cut and the marks are added. The marks
            ' are skipped when the mockup size is used.
            If Not Form_Glowna.btn_PreviewTrueM.Checked Then
                RysowanieOstatniejScinki(aktualna)

                If Not Form_Glowna.sb_RozmiarMakiety.Checked Then
                    RysowanieMarek(HPZ, VPZ, Kompletm)
                End If

            End If
            ' A row whose cell equals the txtNie resource text gets a large X at the page centre.
            ' pocatek is a tenth of the smaller page side, scaled, and serves both as the line
            ' width and as the arm-length factor. Example: PaddingTop 320, PaddingLeft 450 and
            ' UnitScale 2 give pocatek 64, a centre at (320, 450), and arms reaching 96 units from
            ' it.
            If Form_Glowna.DataGridView_Skladka_M.Item(101676, Kompletm).Value = My.Resources.ResourceStrings.txtNie Then
                Dim pocatek As Single = 0
                If SettingsExporter.PaddingTop > SettingsExporter.PaddingLeft Then
                    pocatek = SettingsExporter.PaddingLeft / 10 * SettingsExporter.UnitScale
                Else
                    pocatek = SettingsExporter.PaddingTop / 10 * SettingsExporter.UnitScale
                End If
                ' The first pair is drawn 3 units off-centre on both axes in DefaultTextColor. The
                ' exactly centred pair in FrameColor then goes over it.
                ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((CSng(SettingsExporter.PaddingTop / 2) * SettingsExporter.UnitScale) - (1.5 * pocatek) + (3), (CSng(SettingsExporter.PaddingLeft / 2) * SettingsExporter.UnitScale) - (1.5 * pocatek) + (3), (CSng(SettingsExporter.PaddingTop / 2) * SettingsExporter.UnitScale) + (1.5 * pocatek) + (3), (CSng(SettingsExporter.PaddingLeft / 2) * SettingsExporter.UnitScale) + (1.5 * pocatek) + (3), pocatek, DefaultTextColor))
                ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((CSng(SettingsExporter.PaddingTop / 2) * SettingsExporter.UnitScale) + (1.5 * pocatek) + (3), (CSng(SettingsExporter.PaddingLeft / 2) * SettingsExporter.UnitScale) - (1.5 * pocatek) + (3), (CSng(SettingsExporter.PaddingTop / 2) * SettingsExporter.UnitScale) - (1.5 * pocatek) + (3), (CSng(SettingsExporter.PaddingLeft / 2) * SettingsExporter.UnitScale) + (1.5 * pocatek) + (3), pocatek, DefaultTextColor))

                ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((CSng(SettingsExporter.PaddingTop / 2) * SettingsExporter.UnitScale) - (1.5 * pocatek), (CSng(SettingsExporter.PaddingLeft / 2) * SettingsExporter.UnitScale) - (1.5 * pocatek), (CSng(SettingsExporter.PaddingTop / 2) * SettingsExporter.UnitScale) + (1.5 * pocatek), (CSng(SettingsExporter.PaddingLeft / 2) * SettingsExporter.UnitScale) + (1.5 * pocatek), pocatek, FrameColor))
                ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line((CSng(SettingsExporter.PaddingTop / 2) * SettingsExporter.UnitScale) + (1.5 * pocatek), (CSng(SettingsExporter.PaddingLeft / 2) * SettingsExporter.UnitScale) - (1.5 * pocatek), (CSng(SettingsExporter.PaddingTop / 2) * SettingsExporter.UnitScale) - (1.5 * pocatek), (CSng(SettingsExporter.PaddingLeft / 2) * SettingsExporter.UnitScale) + (1.5 * pocatek), pocatek, FrameColor))


            End If

            ' Sheet view in offset mode: the gaps between this pass's corrected margins and the
            ' paper edges are outlined and hatched.
            If Form_Glowna.RB_TrybOffsetowy.Value And Form_Glowna.sb_PokazujArkusz.Value Then
                Dim cmykC As New ceTe.DynamicPDF.CmykColor(0.75F, 1.0F, 0.0F, 0.0F)
                Dim cmykC250 As New ceTe.DynamicPDF.CmykColor(0.5F, 1.0F, 0.0F, 0.0F)
                ' margintH1 is the distance from the left margin to the paper's left edge.
                ' margintH is the paper's right edge minus the right margin's edge, and is
                ' negative when the margin lies beyond the paper. Example: plate 1000 and paper
                ' 700 put the paper at 150..850; a left margin of 145 gives margintH1 = 5, and a
                ' right margin of 145 gives margintH = 850 - 855 = -5.
                Dim margintH1 As Single = ((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) - My.Settings.MarginesLewy

                Dim margintH As Single = ((Form_Glowna.NUD_RPlyty_Szer_I.Value - ((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2))) - (Form_Glowna.NUD_RPlyty_Szer_I.Value - My.Settings.MarginesPrawy)

                ' The left band starts at the paper's left edge with the negative width
                ' -margintH1, so it reaches back to the margin. Its height is PaperHeightAdjust,
                ' measured from the top margin. wysoksc_D is passed as the width and szerokosc_D
                ' as the height.
                If margintH1 > 0 Then


                    Dim punktstartH_D As Single = ((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * SettingsExporter.UnitScale
                    Dim punktstartV_D As Single = My.Settings.MarginesGorny * SettingsExporter.UnitScale
                    Dim wysoksc_D As Single = -(margintH1) * SettingsExporter.UnitScale
                    Dim szerokosc_D As Single = ImpositionState.PaperHeightAdjust * SettingsExporter.UnitScale
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(punktstartH_D, punktstartV_D, wysoksc_D, szerokosc_D, cmykC, 1, ceTe.DynamicPDF.LineStyle.Solid))

                    'kreska poziomowa
                    Dim ile_linii As Integer = 0
                    Dim jakiZ2 As Integer = CInt(punktstartV_D + 3)
                    Dim jakiZ3 As Integer = CInt(punktstartV_D + szerokosc_D - 3)
                    Dim jakiZ4 As Integer = CInt(3 * SettingsExporter.UnitScale)
                    ' Hatching lines are spaced 3 * UnitScale apart, rounded to whole units, and
                    ' stop 3 units short of each end of the band.
                    For ile_linii = jakiZ2 To jakiZ3 Step jakiZ4
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(punktstartH_D, ile_linii, punktstartH_D + wysoksc_D, ile_linii, 1 * SettingsExporter.UnitScale, cmykC250, ceTe.DynamicPDF.LineStyle.Solid))
                    Next
                End If
                ' The right band starts at the paper's right edge with width -margintH, so it
                ' extends out to the right margin.
                If margintH < 0 Then


                    Dim punktstartH_D As Single = (Form_Glowna.NUD_RPlyty_Szer_I.Value - ((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2)) * SettingsExporter.UnitScale
                    Dim punktstartV_D As Single = My.Settings.MarginesGorny * SettingsExporter.UnitScale
                    Dim wysoksc_D As Single = -(margintH) * SettingsExporter.UnitScale
                    Dim szerokosc_D As Single = ImpositionState.PaperHeightAdjust * SettingsExporter.UnitScale
                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(punktstartH_D, punktstartV_D, wysoksc_D, szerokosc_D, cmykC, 1, ceTe.DynamicPDF.LineStyle.Solid))

                    'kreska poziomowa
                    Dim ile_linii As Integer = 0
                    Dim jakiZ2 As Integer = CInt(punktstartV_D + 3)
                    Dim jakiZ3 As Integer = CInt(punktstartV_D + szerokosc_D - 3)
                    Dim jakiZ4 As Integer = CInt(3 * SettingsExporter.UnitScale)
                    For ile_linii = jakiZ2 To jakiZ3 Step jakiZ4
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(punktstartH_D, ile_linii, punktstartH_D + wysoksc_D, ile_linii, 1 * SettingsExporter.UnitScale, cmykC250, ceTe.DynamicPDF.LineStyle.Solid))
                    Next
                End If
                ' margintV is the gap from the top margin to the paper's top edge, using the same
                ' paper position as the sheet rectangle. Example: plate 700, paper 500, bottom
                ' margin 20, Lapki 10 and a top margin of 150 give 200 - 10 - 150 = 40.
                Dim margintV As Single = ((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value) - (Form_Glowna.NUD_MarginesDolny_I.Value - Form_Glowna.NUD_Lapki_I.Value)) - (My.Settings.MarginesGorny)
                If margintV > 0 Then
                    Dim punktstartH_D As Single = My.Settings.MarginesLewy * SettingsExporter.UnitScale
                    ' The top band is trimmed so it does not overlap the side bands. It starts
                    ' after the left band when there is one, and loses the right band's width when
                    ' that band exists.
                    If margintH1 > 0 Then
                        punktstartH_D = (My.Settings.MarginesLewy + margintH1) * SettingsExporter.UnitScale
                    End If
                    Dim punktstartV_D As Single = My.Settings.MarginesGorny * SettingsExporter.UnitScale
                    Dim szerokosc_D As Single = ImpositionState.PaperWidthAdjust * SettingsExporter.UnitScale
                    If margintH1 > 0 Then
                        szerokosc_D = szerokosc_D - (margintH1 * SettingsExporter.UnitScale)
                    End If
                    If margintH < 0 Then
                        szerokosc_D = szerokosc_D + (margintH * SettingsExporter.UnitScale)
                    End If
                    Dim wysoksc_D As Single = margintV * SettingsExporter.UnitScale

                    ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(punktstartH_D, punktstartV_D, szerokosc_D, wysoksc_D, cmykC, 1, ceTe.DynamicPDF.LineStyle.Solid))

                    Dim ile_linii As Integer = 0
                    Dim jakiZ2 As Integer = CInt(punktstartH_D + 3)
                    Dim jakiZ3 As Integer = CInt(punktstartH_D + szerokosc_D - 3)
                    Dim jakiZ4 As Integer = CInt(3 * SettingsExporter.UnitScale)
                    For ile_linii = jakiZ2 To jakiZ3 Step jakiZ4
                        ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(ile_linii, punktstartV_D, ile_linii, punktstartV_D + wysoksc_D, 1 * SettingsExporter.UnitScale, cmykC250, ceTe.DynamicPDF.LineStyle.Solid))
                    Next
                End If
            End If
            ' Sheet-layout strips are applied last, after all other elements.
            If SettingsExporter.DecorationsEnabled Then StripDrawer.ApplySheetLayout(aktualna)

            pdfDocument.Pages.Add(ImpositionState.SourcePage)

            Try
                ' In true-preview mode the file is saved to disk through SettingsExporter.
                ' Otherwise the page is drawn into this pass's slot of Form_Glowna.outputStreamM.
                ' The inner Try swallows drawing errors, so only a failing save reaches the
                ' message below.
                If Form_Glowna.btn_PreviewTrueM.Checked Then
                    SettingsExporter.SaveDocument(pdfDocument, ImpositionState.OutputDirectory, False)

                Else
                    Try
                        If aktualna > 2 Then aktualna = 2
                        pdfDocument.Draw(Form_Glowna.outputStreamM(aktualna))

                    Catch ex As Exception

                    End Try

                End If
            Catch ex As Exception
                ' The message names the output path and this row's cell value. The method then
                ' returns, skipping any remaining pass, the cleanup and the form close.
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_poprawnie_zapisac_pliku & vbNewLine & ImpositionState.OutputDirectory & vbNewLine & My.Resources.ResourceStrings.txtNie_mozna_poprawnie_zapisac_pliku_b & vbNewLine & Form_Glowna.DataGridView_Skladka_M.Item(39390, Kompletm).Value & vbNewLine & My.Resources.ResourceStrings.txtNie_mozna_poprawnie_zapisac_pliku_c & vbNewLine & vbNewLine & My.Resources.ResourceStrings.txtNie_mozna_poprawnie_zapisac_pliku_d & vbNewLine & vbNewLine & My.Resources.ResourceStrings.txtOstrzezenieWakat, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "!"c, False)
                Exit Sub
            End Try
        Next

        Form_Glowna.Label_nazwa.Text = ""
        '****************************************** USUWANIE PLIKOW ZEBY NIE ZALEGAŁY  *********************************
        Try
            ' Leftover Komplet-*.ppm files in the preview folder are deleted. A missing folder is
            ' only written to the console; other IO errors are not caught here.
            Dim lsc As String() = System.IO.Directory.GetFiles(SettingsExporter.BasePath & "\preview\", "Komplet-*.ppm")
            For Each i As String In lsc
                System.IO.File.Delete(i)
            Next
        Catch ex As System.IO.DirectoryNotFoundException
            Console.WriteLine(ex.Message)
        End Try
        Cursor.Current = Cursors.Default
        ' The form closes itself once every pass has been written.
        Me.Close()
    End Sub


End Class
End Namespace
