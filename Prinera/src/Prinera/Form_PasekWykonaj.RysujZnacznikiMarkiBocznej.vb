' Draws side lay marks onto the current sheet of an offset job, for page 1 or page 2 of a
' two-sided layout. Main-form outline options and per-side switches on the options form decide
' whether a mark is wanted. A vertical position comes from splitting the bottom offset, and left
' and right horizontal positions come from paper, plate or mockup sizes. Each mark is the first
' page of a PDF in the base path, added to ImpositionState.SourcePage, optionally with a rotated
' label showing the sheet width. The fields rysowanie_ZMB, wuz_wymiar, LeftPosition and
' TableHeight are written here and keep their values after the call.
Imports ceTe.DynamicPDF
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' aktualna_strona is expected to be 1 or 2; any other value leaves the mark height at 0 and
    ''' matches none of the placement conditions, so nothing is added to the page.
    ''' </summary>
    Sub RysujZnacznikiMarkiBocznej(ByVal aktualna_strona As Integer)
        ' Outside offset mode nothing runs at all, and rysowanie_ZMB keeps whatever value an
        ' earlier call left in it.
        If Form_Glowna.RB_TrybOffsetowy.Value = True Then


            ' The paper width converted to text is both the label content and, through its length,
            ' the label's column size.
            Dim SprawdzanyTekst As String = Form_Glowna.NUD_RPapieru_Szer_I.Value
            Dim ZL_BebasNeue As New ceTe.DynamicPDF.Text.OpenTypeFont("BebasNeue.otf")
            Dim ZL_Narrow As New ceTe.DynamicPDF.Text.OpenTypeFont("RobotoCondensed-Regular.ttf")
            ' Embedding puts the font data into the output PDF, so the label renders the same on
            ' machines without these fonts.
            ZL_BebasNeue.Embed = True
            ZL_Narrow.Embed = True
            ' Sizes the label column at one slot per character plus one spare. For example, "640"
            ' gives 4 slots, which is 4.4 units at a wysokosc of 1.1 units.
            Dim ileznakow As Integer = Len(SprawdzanyTekst)
            Dim wysokosc As Single = 1.1 * SettingsExporter.UnitScale
            ' Reset before the option checks so a True from a previous call or page never carries
            ' over.
            rysowanie_ZMB = False

            ' Default artwork; it is replaced below by side-specific files when they exist.
            Dim j As New Merger.ImportedPageContents(SettingsExporter.BasePath + "\foxtwogaco.pdf", 1)
            ' VB evaluates And before Or, so this reads: preview visible, and either decorations
            ' off, or the sheet display switch on with decorations on.
            If ImpositionState.IsPreviewVisible = True AndAlso (SettingsExporter.DecorationsEnabled = False Or Form_Glowna.sb_PokazujArkusz.Value = True And SettingsExporter.DecorationsEnabled = True) Then


                ' Any one of these six outline options with its ZMB switch on turns marks on;
                ' since they only ever set True, their order does not matter.
                If Form_Glowna.sb_PoleZadruku.Checked = True And Form_Glowna.sb_PoleZadruku_ZMB.Value = True Then
                    rysowanie_ZMB = True
                End If
                If Form_Glowna.sb_PoleZadrukuChwyt.Checked = True And Form_Glowna.sb_PoleZadrukuChwyt_ZMB.Value = True Then
                    rysowanie_ZMB = True
                End If
                If Form_Glowna.sb_RozmiarPapieru.Checked = True And Form_Glowna.sb_RozmiarPapieru_ZMB.Value = True Then
                    rysowanie_ZMB = True
                End If
                If Form_Glowna.sb_RozmiarPapieruChwyt.Checked = True And Form_Glowna.sb_RozmiarPapieruChwyt_ZMB.Value = True Then
                    rysowanie_ZMB = True
                End If
                If Form_Glowna.sb_RozmiarPlyty.Checked = True And Form_Glowna.sb_RozmiarPlyty_ZMB.Value = True Then
                    rysowanie_ZMB = True
                End If
                If Form_Glowna.sb_RozmiarMakiety.Checked = True And Form_Glowna.sb_RozmiarMakiety_ZMB.Value = True Then
                    rysowanie_ZMB = True
                End If
                ' These per-side exclusions come after the enabling checks, so they override them:
                ' the N switch hides marks on page 1, the P switch on page 2.
                If aktualna_strona = 1 And Form_Opcje.chb_ZMP_N_X.Checked = True Then
                    rysowanie_ZMB = False
                End If
                If aktualna_strona = 2 And Form_Opcje.chb_ZMP_P_X.Checked = True Then
                    rysowanie_ZMB = False
                End If

                If rysowanie_ZMB = True Then


                    ' Distance of the mark up from the bottom reference, in unscaled units. With
                    ' sb_ZMB_N_13 off, page 1 sits at one third and page 2 at two thirds of
                    ' ExtraOffsetBottom; for 9 that gives 3 and 6. With it on, page 1 takes the
                    ' secondary spinner and page 2 the remainder; for a spinner of 2 that gives 2
                    ' and 7.
                    Dim wysokosc_ZNAKU As Single = 0

                    If aktualna_strona = 1 Then
                        If Form_Opcje.sb_ZMB_N_13.Value = False Then
                            wysokosc_ZNAKU = (ImpositionState.ExtraOffsetBottom / 3) * 1
                        End If
                        If Form_Opcje.sb_ZMB_N_13.Value = True Then
                            wysokosc_ZNAKU = Form_Opcje.ValueSpinnerSecondary.Value
                        End If
                    End If

                    If aktualna_strona = 2 Then
                        If Form_Opcje.sb_ZMB_P_SYM.Value = False Then
                            If Form_Opcje.sb_ZMB_N_13.Value = True Then
                                wysokosc_ZNAKU = ImpositionState.ExtraOffsetBottom - Form_Opcje.ValueSpinnerSecondary.Value
                            End If
                            If Form_Opcje.sb_ZMB_N_13.Value = False Then
                                wysokosc_ZNAKU = (ImpositionState.ExtraOffsetBottom / 3) * 2
                            End If
                        End If
                        ' Checked last, so the symmetric switch makes page 2 use the primary
                        ' spinner whatever sb_ZMB_N_13 says.
                        If Form_Opcje.sb_ZMB_P_SYM.Value = True Then
                            wysokosc_ZNAKU = Form_Opcje.ValueSpinnerPrimary.Value
                        End If
                    End If

                    ' wuz_wymiar keeps the unscaled mark height; only the local copy is converted
                    ' by UnitScale.
                    wuz_wymiar = wysokosc_ZNAKU
                    wysokosc_ZNAKU = wysokosc_ZNAKU * SettingsExporter.UnitScale

                    ' OX is the left edge of the left mark, OY (despite its name) the left edge of
                    ' the right mark, and OTeY the top of both marks.
                    Dim OX As Single = 0
                    ' Paper width plus both margins, scaled, minus the mark width, so the right
                    ' mark's right edge ends on that width.
                    Dim OY As Single = (ImpositionState.PaperWidthAdjust + My.Settings.MarginesLewy + My.Settings.MarginesPrawy) * SettingsExporter.UnitScale - ImpositionState.PaperWidthDelta
                    Dim OTeY As Single = 0
                    If SettingsExporter.DecorationsEnabled = True Then


                        ' Starts at the plate height, then moves up by the bottom margin and the
                        ' mark height, and up again by half of ContentOffsetX, the height the mark
                        ' gets below. This centres the mark on that point before
                        ' ComputedMarginOffset is added.
                        OTeY = Form_Glowna.NUD_RPlyty_Wys_I.Value * SettingsExporter.UnitScale - Form_Glowna.NUD_MarginesDolny_I.Value * SettingsExporter.UnitScale - wysokosc_ZNAKU - ImpositionState.ContentOffsetX / 2 + ImpositionState.ComputedMarginOffset * SettingsExporter.UnitScale
                        ' Half the plate-minus-paper width is where the paper's left edge falls
                        ' when centred on the plate; subtracting half the mark width centres the
                        ' mark on that edge. With plate 720, paper 640, scale 1 and mark width 10,
                        ' OX = 40 − 5 = 35.
                        If SettingsExporter.DecorationsEnabled = True Then OX = OX + ((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * SettingsExporter.UnitScale - ImpositionState.PaperWidthDelta / 2
                        ' Pulls the right mark in by the same half difference, so both marks sit
                        ' on the edges of the centred paper.
                        If SettingsExporter.DecorationsEnabled = True Then OY = OY - ((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * SettingsExporter.UnitScale + ImpositionState.PaperWidthDelta / 2

                        ' The mockup option replaces the plate-based positions with ones from
                        ' Final_HPZ. With Final_HPZ 700, paper 640, scale 1 and mark width 10, OX
                        ' = 25 and OY = 700 − 30 − 5 = 665; the mark centres land at 30 and 670,
                        ' the paper edges.
                        If Form_Glowna.sb_RozmiarMakiety.Checked = True And Form_Glowna.sb_RozmiarMakiety_ZMB.Value = True Then
                            OX = ((Form_Glowna.Final_HPZ - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * SettingsExporter.UnitScale - ImpositionState.PaperWidthDelta / 2
                            OY = Form_Glowna.Final_HPZ * SettingsExporter.UnitScale - ((Form_Glowna.Final_HPZ - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * SettingsExporter.UnitScale - ImpositionState.PaperWidthDelta / 2

                            ' Both sides use the same formula here; only the base changes from
                            ' plate height to Final_VPZ.
                            If aktualna_strona = 1 Then OTeY = Form_Glowna.Final_VPZ * SettingsExporter.UnitScale - Form_Glowna.NUD_MarginesDolny_I.Value * SettingsExporter.UnitScale - wysokosc_ZNAKU - ImpositionState.ContentOffsetX / 2 + ImpositionState.ComputedMarginOffset * SettingsExporter.UnitScale
                            If aktualna_strona = 2 Then OTeY = Form_Glowna.Final_VPZ * SettingsExporter.UnitScale - Form_Glowna.NUD_MarginesDolny_I.Value * SettingsExporter.UnitScale - wysokosc_ZNAKU - ImpositionState.ContentOffsetX / 2 + ImpositionState.ComputedMarginOffset * SettingsExporter.UnitScale

                        End If
                    End If
                    ' Without decorations, OTeY is chosen by outline option. Drawing requires one
                    ' of these six to be on, so at least one branch sets it, and when several are
                    ' on the last one in this order wins.
                    If SettingsExporter.DecorationsEnabled = False Then



                        ' The print-area outline is the only case that does not subtract the
                        ' bottom margin.
                        If Form_Glowna.sb_PoleZadruku.Checked = True And Form_Glowna.sb_PoleZadruku_ZMB.Value = True Then
                            OTeY = Form_Glowna.Final_VPZ * SettingsExporter.UnitScale - wysokosc_ZNAKU - ImpositionState.ContentOffsetX / 2 + ImpositionState.ComputedMarginOffset * SettingsExporter.UnitScale
                        End If
                        If Form_Glowna.sb_PoleZadrukuChwyt.Checked = True And Form_Glowna.sb_PoleZadrukuChwyt_ZMB.Value = True Then
                            OTeY = Form_Glowna.Final_VPZ * SettingsExporter.UnitScale - Form_Glowna.NUD_MarginesDolny_I.Value * SettingsExporter.UnitScale - wysokosc_ZNAKU - ImpositionState.ContentOffsetX / 2 + ImpositionState.ComputedMarginOffset * SettingsExporter.UnitScale
                        End If
                        ' The paper-size outline subtracts NUD_Lapki_I instead of the bottom
                        ' margin.
                        If Form_Glowna.sb_RozmiarPapieru.Checked = True And Form_Glowna.sb_RozmiarPapieru_ZMB.Value = True Then
                            OTeY = Form_Glowna.Final_VPZ * SettingsExporter.UnitScale - Form_Glowna.NUD_Lapki_I.Value * SettingsExporter.UnitScale - wysokosc_ZNAKU - ImpositionState.ContentOffsetX / 2 + ImpositionState.ComputedMarginOffset * SettingsExporter.UnitScale
                        End If
                        If Form_Glowna.sb_RozmiarPapieruChwyt.Checked = True And Form_Glowna.sb_RozmiarPapieruChwyt_ZMB.Value = True Then
                            OTeY = Form_Glowna.Final_VPZ * SettingsExporter.UnitScale - Form_Glowna.NUD_MarginesDolny_I.Value * SettingsExporter.UnitScale - wysokosc_ZNAKU - ImpositionState.ContentOffsetX / 2 + ImpositionState.ComputedMarginOffset * SettingsExporter.UnitScale
                        End If

                        ' Only the plate and mockup outlines recompute OX and OY from Final_HPZ.
                        ' The other options keep OX at 0 and OY as first computed.
                        If Form_Glowna.sb_RozmiarPlyty.Checked = True And Form_Glowna.sb_RozmiarPlyty_ZMB.Value = True Then
                            OTeY = Form_Glowna.Final_VPZ * SettingsExporter.UnitScale - Form_Glowna.NUD_MarginesDolny_I.Value * SettingsExporter.UnitScale - wysokosc_ZNAKU - ImpositionState.ContentOffsetX / 2 + ImpositionState.ComputedMarginOffset * SettingsExporter.UnitScale


                            OX = ((Form_Glowna.Final_HPZ - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * SettingsExporter.UnitScale - ImpositionState.PaperWidthDelta / 2
                            OY = Form_Glowna.Final_HPZ * SettingsExporter.UnitScale - ((Form_Glowna.Final_HPZ - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * SettingsExporter.UnitScale - ImpositionState.PaperWidthDelta / 2
                        End If
                        If Form_Glowna.sb_RozmiarMakiety.Checked = True And Form_Glowna.sb_RozmiarMakiety_ZMB.Value = True Then
                            OTeY = Form_Glowna.Final_VPZ * SettingsExporter.UnitScale - Form_Glowna.NUD_MarginesDolny_I.Value * SettingsExporter.UnitScale - wysokosc_ZNAKU - ImpositionState.ContentOffsetX / 2 + ImpositionState.ComputedMarginOffset * SettingsExporter.UnitScale


                            OX = ((Form_Glowna.Final_HPZ - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * SettingsExporter.UnitScale - ImpositionState.PaperWidthDelta / 2
                            OY = Form_Glowna.Final_HPZ * SettingsExporter.UnitScale - ((Form_Glowna.Final_HPZ - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * SettingsExporter.UnitScale - ImpositionState.PaperWidthDelta / 2
                        End If

                    End If

                    ' The grip margin moves every computed position up by the same scaled amount,
                    ' whichever branch set OTeY.
                    OTeY = OTeY - ImpositionState.ExtraGripMargin * SettingsExporter.UnitScale

                    ' Left-mark artwork uses a side-specific file when it exists and otherwise the
                    ' shared file; page 1 of the file is imported.
                    If aktualna_strona = 1 Then
                        If IO.File.Exists(SettingsExporter.BasePath + "\foxtwogacoz.pdf") Then
                            j = New Merger.ImportedPageContents(SettingsExporter.BasePath + "\foxtwogacoz.pdf", 1)
                        Else
                            j = New Merger.ImportedPageContents(SettingsExporter.BasePath + "\foxtwogaco.pdf", 1)
                        End If

                    End If
                    If aktualna_strona = 2 Then
                        If IO.File.Exists(SettingsExporter.BasePath + "\foxtwogaco_n.pdf") Then
                            j = New Merger.ImportedPageContents(SettingsExporter.BasePath + "\foxtwogaco_n.pdf", 1)
                        Else
                            j = New Merger.ImportedPageContents(SettingsExporter.BasePath + "\foxtwogaco.pdf", 1)
                        End If
                    End If

                    ' Placed with its top-left corner at (OX, OTeY) at scale 1, with zero clipping
                    ' so the whole page is kept. It is then sized to PaperWidthDelta by
                    ' ContentOffsetX, the same dimensions the position maths centred on.
                    Dim ImportedPage As New Merger.ImportedPageArea(j, OX, OTeY, 1)
                    ImportedPage.Contents.ClipLeft = 0
                    ImportedPage.Contents.ClipRight = 0
                    ImportedPage.Contents.ClipTop = 0
                    ImportedPage.Contents.ClipBottom = 0
                    ImportedPage.Width = ImpositionState.PaperWidthDelta
                    ImportedPage.Height = ImpositionState.ContentOffsetX


                    ' Page 1 gets the left mark when either the both-sides option or the left-only
                    ' option is checked.
                    If (aktualna_strona = 1 And Form_Opcje.chb_ZMP_N_LR.Checked = True) Or (aktualna_strona = 1 And Form_Opcje.chb_ZMP_N_L.Checked = True) Then

                        ImpositionState.SourcePage.Elements.Add(ImportedPage)
                        If Form_Opcje.SB_OznaczenieSzerokosciArkuszaZMB.Value = True Then
                            If True Then
                                ' The label anchor sits one unit left of the mark's centre line
                                ' and one unit above its top. The 270-degree angle turns the
                                ' single-cell table so the width text runs along the mark.
                                LeftPosition = OX + ImpositionState.PaperWidthDelta / 2 - 1 * SettingsExporter.UnitScale
                                TableHeight = OTeY - 1 * SettingsExporter.UnitScale
                                Dim Tabela_SzerokoscArkusza As New ceTe.DynamicPDF.PageElements.Table2(LeftPosition, TableHeight, 0, 0)
                                Tabela_SzerokoscArkusza.Angle = 270
                                With Tabela_SzerokoscArkusza
                                    .Columns.Add((ileznakow + 1) * wysokosc)
                                    .Width = (ileznakow + 1) * wysokosc
                                    Dim Row As ceTe.DynamicPDF.PageElements.Row2
                                    Row = .Rows.Add
                                    Row.CellDefault.Align = ceTe.DynamicPDF.TextAlign.Right
                                    Row.CellDefault.VAlign = ceTe.DynamicPDF.VAlign.Center
                                    Row.CellDefault.Padding = 0
                                    Row.CellDefault.Border.Width = 0
                                    Row.CellDefault.Border.LineStyle = LineStyle.None
                                    ' Size-5 text, right-aligned, with no padding or borders, so
                                    ' only the width value shows.
                                    Row.Cells.Add(SprawdzanyTekst, ZL_BebasNeue, 5, DefaultTextColor, Nothing, 0)
                                    .Border.Width = 0
                                    ' Added after the mark, so the label is drawn over it.
                                    ImpositionState.SourcePage.Elements.Add(Tabela_SzerokoscArkusza)


                                End With
                            End If

                        End If
                    End If

                    ' Page 2 follows the same rule using its own both-sides and left-only
                    ' switches.
                    If (aktualna_strona = 2 And Form_Opcje.chb_ZMP_P_LR.Checked = True) Or (aktualna_strona = 2 And Form_Opcje.chb_ZMP_P_L.Checked = True) Then

                        ImpositionState.SourcePage.Elements.Add(ImportedPage)
                        If Form_Opcje.SB_OznaczenieSzerokosciArkuszaZMB.Value = True Then
                            If True Then
                                LeftPosition = OX + ImpositionState.PaperWidthDelta / 2 - 1 * SettingsExporter.UnitScale
                                TableHeight = OTeY - 1 * SettingsExporter.UnitScale
                                Dim Tabela_SzerokoscArkusza As New ceTe.DynamicPDF.PageElements.Table2(LeftPosition, TableHeight, 0, 0)
                                Tabela_SzerokoscArkusza.Angle = 270
                                With Tabela_SzerokoscArkusza
                                    .Columns.Add((ileznakow + 1) * wysokosc)
                                    .Width = (ileznakow + 1) * wysokosc
                                    Dim Row As ceTe.DynamicPDF.PageElements.Row2
                                    Row = .Rows.Add
                                    Row.CellDefault.Align = ceTe.DynamicPDF.TextAlign.Right
                                    Row.CellDefault.VAlign = ceTe.DynamicPDF.VAlign.Center
                                    Row.CellDefault.Padding = 0
                                    Row.CellDefault.Border.Width = 0
                                    Row.CellDefault.Border.LineStyle = LineStyle.None
                                    Row.Cells.Add(SprawdzanyTekst, ZL_BebasNeue, 5, DefaultTextColor, Nothing, 0)
                                    .Border.Width = 0
                                    ImpositionState.SourcePage.Elements.Add(Tabela_SzerokoscArkusza)
                                    ' Leaves the shared LeftPosition and TableHeight fields
                                    ' holding right-mark coordinates after the left label is
                                    ' placed.
                                    LeftPosition = OY + ImpositionState.PaperWidthDelta / 2 - 1 * SettingsExporter.UnitScale
                                    TableHeight = OTeY - 1 * SettingsExporter.UnitScale
                                End With
                            End If

                        End If
                    End If

                    ' Right-mark artwork follows the same file-with-fallback rule, using its own
                    ' side-specific names.
                    If aktualna_strona = 1 Then
                        If IO.File.Exists(SettingsExporter.BasePath + "\foxtwogacop.pdf") Then
                            j = New Merger.ImportedPageContents(SettingsExporter.BasePath + "\foxtwogacop.pdf", 1)

                        Else
                            j = New Merger.ImportedPageContents(SettingsExporter.BasePath + "\foxtwogaco.pdf", 1)
                        End If


                    End If
                    If aktualna_strona = 2 Then
                        If IO.File.Exists(SettingsExporter.BasePath + "\foxtwogaco_p.pdf") Then
                            j = New Merger.ImportedPageContents(SettingsExporter.BasePath + "\foxtwogaco_p.pdf", 1)

                        Else
                            j = New Merger.ImportedPageContents(SettingsExporter.BasePath + "\foxtwogaco.pdf", 1)
                        End If
                    End If

                    ' Same size and clipping as the left mark, but anchored at OY so it lands on
                    ' the right paper edge.
                    Dim IPR As New Merger.ImportedPageArea(j, OY, OTeY, 1)
                    IPR.Contents.ClipLeft = 0
                    IPR.Contents.ClipRight = 0
                    IPR.Contents.ClipTop = 0
                    IPR.Contents.ClipBottom = 0
                    IPR.Width = ImpositionState.PaperWidthDelta
                    IPR.Height = ImpositionState.ContentOffsetX

                    ' Page 1 gets the right mark when the both-sides or right-only option is
                    ' checked; its label is centred on the right mark's centre line.
                    If (aktualna_strona = 1 And Form_Opcje.chb_ZMP_N_LR.Checked = True) Or (aktualna_strona = 1 And Form_Opcje.chb_ZMP_N_R.Checked = True) Then

                        ImpositionState.SourcePage.Elements.Add(IPR)
                        If Form_Opcje.SB_OznaczenieSzerokosciArkuszaZMB.Value = True Then
                            If True Then
                                LeftPosition = OY + ImpositionState.PaperWidthDelta / 2 - 1 * SettingsExporter.UnitScale
                                TableHeight = OTeY - 1 * SettingsExporter.UnitScale
                                Dim Tabela_SzerokoscArkusza As New ceTe.DynamicPDF.PageElements.Table2(LeftPosition, TableHeight, 0, 0)
                                Tabela_SzerokoscArkusza.Angle = 270
                                With Tabela_SzerokoscArkusza
                                    .Columns.Add((ileznakow + 1) * wysokosc)
                                    .Width = (ileznakow + 1) * wysokosc
                                    Dim Row As ceTe.DynamicPDF.PageElements.Row2
                                    Row = .Rows.Add
                                    Row.CellDefault.Align = ceTe.DynamicPDF.TextAlign.Right
                                    Row.CellDefault.VAlign = ceTe.DynamicPDF.VAlign.Center
                                    Row.CellDefault.Padding = 0
                                    Row.CellDefault.Border.Width = 0
                                    Row.CellDefault.Border.LineStyle = LineStyle.None
                                    Row.Cells.Add(SprawdzanyTekst, ZL_BebasNeue, 5, DefaultTextColor, Nothing, 0)

                                    .Border.Width = 0

                                    ImpositionState.SourcePage.Elements.Add(Tabela_SzerokoscArkusza)


                                End With
                            End If

                        End If
                    End If

                    ' Page 2 right mark and label, driven by its own both-sides and right-only
                    ' switches.
                    If (aktualna_strona = 2 And Form_Opcje.chb_ZMP_P_LR.Checked = True) Or (aktualna_strona = 2 And Form_Opcje.chb_ZMP_P_R.Checked = True) Then

                        ImpositionState.SourcePage.Elements.Add(IPR)
                        If Form_Opcje.SB_OznaczenieSzerokosciArkuszaZMB.Value = True Then
                            If True Then
                                LeftPosition = OY + ImpositionState.PaperWidthDelta / 2 - 1 * SettingsExporter.UnitScale
                                TableHeight = OTeY - 1 * SettingsExporter.UnitScale
                                Dim Tabela_SzerokoscArkusza As New ceTe.DynamicPDF.PageElements.Table2(LeftPosition, TableHeight, 0, 0)
                                Tabela_SzerokoscArkusza.Angle = 270
                                With Tabela_SzerokoscArkusza
                                    .Columns.Add((ileznakow + 1) * wysokosc)
                                    .Width = (ileznakow + 1) * wysokosc
                                    Dim Row As ceTe.DynamicPDF.PageElements.Row2
                                    Row = .Rows.Add
                                    Row.CellDefault.Align = ceTe.DynamicPDF.TextAlign.Right
                                    Row.CellDefault.VAlign = ceTe.DynamicPDF.VAlign.Center
                                    Row.CellDefault.Padding = 0
                                    Row.CellDefault.Border.Width = 0
                                    Row.CellDefault.Border.LineStyle = LineStyle.None
                                    Row.Cells.Add(SprawdzanyTekst, ZL_BebasNeue, 5, DefaultTextColor, Nothing, 0)

                                    .Border.Width = 0

                                    ImpositionState.SourcePage.Elements.Add(Tabela_SzerokoscArkusza)


                                End With
                            End If

                        End If
                    End If

                End If
            End If

        End If

    End Sub

End Class
End Namespace
