' Places printing control marks on imposed PDF pages, taking switches and sizes from the
' application's forms and positions from the shared ImpositionState and SettingsExporter objects.
' RysujBrodziki chooses which colour bars to draw (top, bottom, middle) and passes a vertical
' start to RysujPasekPelneSekwencje. RysujPasekPelneSekwencje spreads copies of the sequence about
' the sheet's horizontal centre by calling RysujSekwencje. RysujSekwencje turns each patch index
' into a CMYK or spot colour and adds a filled rectangle to ImpositionState.SourcePage, so that
' page must be set before these calls. RysujPasekPoziomy instead adds the shared
' CurrentImportedArea to the page it is given, and the register routines place marks from the same
' shared geometry.
Imports System.Math
Imports O2S.Components.PDFRender4NET
Imports System.Drawing.Imaging
Imports O2S.Components.PDF4NET
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Forms
Imports ceTe.DynamicPDF.Layout
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar
Imports SettingsExport
Imports App.Geometry
Imports Imposition

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

#Region "Rys pasek pe szeroko pe Wysoko"
    Public Sub RysujPasekPoziomy(ByVal doc As Page)
        ' All three conditions must hold: offset mode, at least one of the four size switches, and
        ' the plate control-strip checkbox both checked and enabled; otherwise nothing is added.
        If (My.Forms.Form_Glowna.RB_TrybOffsetowy.Value = True) Then
            If (My.Forms.Form_Glowna.sb_RozmiarPapieruChwyt.Checked _
Or My.Forms.Form_Glowna.sb_PoleZadrukuChwyt.Checked Or
My.Forms.Form_Glowna.sb_RozmiarPlyty.Checked Or
My.Forms.Form_Glowna.sb_RozmiarMakiety.Checked) Then

                If _
My.Forms.Form_Glowna.ChB_PasekKontrolnyPlyty_I.Value And _
My.Forms.Form_Glowna.ChB_PasekKontrolnyPlyty_I.Enabled Then

                    ' x is half the plate width converted to output units, the plate's horizontal
                    ' centre; e.g. a width of 700 with UnitScale 2 gives 350 * 2 = 700.
                    Dim x As Single = (Convert.ToSingle(My.Forms.Form_Glowna.NUD_RPlyty_Szer_I.Value / 2) * SettingsExporter.UnitScale)

                    ' CurrentImportedArea is shared, so its position is overwritten in place
                    ' before it is added; any position set earlier is replaced.
                    SettingsExporter.CurrentImportedArea.X = x - ImpositionState.TopOuterMargin / 2
                    SettingsExporter.CurrentImportedArea.Y = (SettingsExporter.PaddingLeft * SettingsExporter.UnitScale) - ImpositionState.BottomOuterMargin

                    doc.Elements.Add(SettingsExporter.CurrentImportedArea)
                End If
            End If
        End If
    End Sub
#End Region

#Region "Rysowanie sekwencji pasków"
    ''' <summary>
    ''' Draws one patch per entry of ColorBarPatchIndices, left to right from Poczatek_X. Coordinates come
    ''' in unscaled and are multiplied by UnitScale only when the rectangle is built.
    ''' </summary>
    Public Sub RysujSekwencje(ByVal Poczatek_X As Single, ByVal Poczatek_Y As Single)

        Dim p As Integer

        Dim m As Integer = 0
        ' Every index advances X by one patch width even when it is skipped, so an index outside 1
        ' to 12 leaves a gap: with width 5 from X 10, indices {1, 0, 3} draw at 10 and 20 and
        ' leave 15 blank.
        For iIndex = 1 To ImpositionState.ColorBarPatchIndices.Length

            p = ImpositionState.ColorBarPatchIndices(iIndex - 1)
            If (p >= 1 And p <= 12) Then

                ' Settings percentages become 0 to 1 fractions for the colour constructors; these
                ' class fields are overwritten for each patch.
                _patchCyan = SettingsExporter.PatchCyanPercent(ImpositionState.ColorBarPatchIndices(iIndex - 1)) / 100
                _patchMagenta = SettingsExporter.PatchMagentaPercent(ImpositionState.ColorBarPatchIndices(iIndex - 1)) / 100
                _patchYellow = SettingsExporter.PatchYellowPercent(ImpositionState.ColorBarPatchIndices(iIndex - 1)) / 100
                _patchBlack = SettingsExporter.PatchBlackPercent(ImpositionState.ColorBarPatchIndices(iIndex - 1)) / 100
                _patchIsSpot = SettingsExporter.PatchIsSpot(ImpositionState.ColorBarPatchIndices(iIndex - 1))
                _patchSpotName = SettingsExporter.PatchSpotName(ImpositionState.ColorBarPatchIndices(iIndex - 1))
                ' The tint passes through a string into a byte, so it must lie within 0 to 255 or
                ' CByte overflows.
                _patchSpotTint = CByte(CStr(SettingsExporter.PatchSpotTint(ImpositionState.ColorBarPatchIndices(iIndex - 1))))

                Dim NowyKolor As ceTe.DynamicPDF.Color = Nothing

                If (_patchIsSpot = False) Then

                    NowyKolor = New ceTe.DynamicPDF.CmykColor(_patchCyan, _patchMagenta, _patchYellow, _patchBlack)


                End If

                If (_patchIsSpot) Then


                    Dim k2 As New ceTe.DynamicPDF.CmykColor(_patchCyan, _patchMagenta, _patchYellow, _patchBlack)

                    Dim nowy4 As New ceTe.DynamicPDF.SpotColorInk(_patchSpotName, k2)


                    ' A spot patch uses the CMYK values as the alternate colour of a named ink and
                    ' the tint divided by 100 as its strength, e.g. tint 40 gives 0.4.
                    NowyKolor = New ceTe.DynamicPDF.SpotColor((_patchSpotTint / 100), nowy4)


                    ' For every spot name except the one looked-up string, FontCache gets the
                    ' patch's CMYK percentages joined by a separator; removing first lets the same
                    ' name be stored again with new values.
                    If (_patchSpotName <> StringTable.StringTable.LookupString(41502)) Then

                        SettingsExporter.FontCache.Remove(_patchSpotName)
                        SettingsExporter.FontCache.Add(_patchSpotName, (_patchCyan * 100) & StringTable.StringTable.LookupString(40490) & (_patchMagenta * 100) & StringTable.StringTable.LookupString(40490) & (_patchYellow * 100) & StringTable.StringTable.LookupString(40490) & (_patchBlack * 100))

                    End If


                End If

                ' Positions and sizes are scaled to output units only here, and the patch goes to
                ' SourcePage rather than to a page passed in.
                ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(Poczatek_X * SettingsExporter.UnitScale, Poczatek_Y * SettingsExporter.UnitScale, Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_Paski_SzerokoscKostki.Value) * SettingsExporter.UnitScale, Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_Paski_WysokoscKostki.Value) * SettingsExporter.UnitScale, 0, NowyKolor))

                m += 1
            End If


            Poczatek_X += Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_Paski_SzerokoscKostki.Value)

        Next

    End Sub
#End Region

    ''' <summary>
    ''' Rysuje pasek pe szeroko pe
    ''' </summary>
    Public Sub RysujPasekPelneSekwencje(ByVal poczatek_Y As Single)
        Dim Poy As Single, poy2 As Single

        ' An odd count puts one sequence on the sheet centre and pairs outward one ColorBarZoneWidthMm step
        ' at a time, e.g. 5 gives the centre plus 2 pairs. An even count straddles the centre,
        ' e.g. 4 draws at centre-T, centre, centre-2T and centre+T. A count of 0 draws nothing.
        If ((ImpositionState.ColorBarZoneCount Mod 2) = 1) Then
            ' Odd case starts half a zone left of centre: PaperWidthAdjust 300, zone 50 and left
            ' margin 10 give 135, so the middle sequence spans 135 to 185 around centre 160.
            Poy = (ImpositionState.PaperWidthAdjust / 2) - (ImpositionState.ColorBarZoneWidthMm / 2) + My.Settings.MarginesLewy
            poy2 = Poy
            RysujSekwencje(Poy, poczatek_Y)
            ' Sequences are spaced exactly one zone width apart, so a sequence wider than
            ' ColorBarZoneWidthMm overlaps its neighbour.
            For i As Integer = 1 To CInt((ImpositionState.ColorBarZoneCount - 1) / 2)
                Poy = Poy - ImpositionState.ColorBarZoneWidthMm
                poy2 = poy2 + ImpositionState.ColorBarZoneWidthMm
                RysujSekwencje(Poy, poczatek_Y)
                RysujSekwencje(poy2, poczatek_Y)
            Next i
        Else
            Poy = (ImpositionState.PaperWidthAdjust / 2) + My.Settings.MarginesLewy
            poy2 = (ImpositionState.PaperWidthAdjust / 2) - (ImpositionState.ColorBarZoneWidthMm) + My.Settings.MarginesLewy
            For i As Integer = 1 To CInt(ImpositionState.ColorBarZoneCount / 2)
                poy2 = poy2 + ImpositionState.ColorBarZoneWidthMm
                Poy = Poy - ImpositionState.ColorBarZoneWidthMm
                RysujSekwencje(Poy, poczatek_Y)
                RysujSekwencje(poy2, poczatek_Y)
            Next
        End If
    End Sub

#Region "Rys pasek"
    Public Sub RysujBrodziki()
        Dim xpos As Single = 0.0

        ' xpos is the vertical start passed as poczatek_Y; the three strips are tested
        ' independently, so any combination may be drawn.
        If (My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value = True) Then
            xpos = My.Settings.MarginesGorny + ImpositionState.ExtraOffsetTop - ImpositionState.ExtraOffsetLeft
            RysujPasekPelneSekwencje(xpos)
        End If

        If (My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value = True) Then
            ' The bottom strip mirrors the top offset from the paper's bottom edge and subtracts
            ' one patch height so the patch ends on that line rather than starting on it.
            xpos = My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - (ImpositionState.ExtraOffsetTop - ImpositionState.ExtraOffsetLeft) - Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_Paski_WysokoscKostki.Value)
            RysujPasekPelneSekwencje(xpos)
        End If

        If (My.Forms.Znaczniki_Paski.SB_PaseknaWycince.Value = True And
My.Forms.Znaczniki_Paski.SB_PaseknaWycince.Enabled = True) Then

            ' Centres the patch in the band between the gripper clearance and MinimumMarginX:
            ' height 700, margin 10, clearance 12, patch 6 and top margin 0 give 12 + 339 - 3 =
            ' 348, so the patch spans 348 to 354 around 351.
            xpos = My.Settings.MarginesGorny + ImpositionState.GripperClearance + ((ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - ImpositionState.GripperClearance) / 2) - Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_Paski_WysokoscKostki.Value / 2)
            RysujPasekPelneSekwencje(xpos)
        End If


    End Sub
#End Region

#Region "Paski kontrolne cz"
    Public Sub RysujPasery_cz(ByVal dlugosc As Integer)

        ' Four marks at the corners of a GripperWidth by BleedHeight area; dlugosc is taken off
        ' the far edges so a mark of that length stays inside, e.g. 500 by 350 with 10 gives
        ' (0,0), (0,340), (490,0) and (490,340).
        RysujPaseryZnacznik(0.0, 0.0, StringTable.StringTable.LookupString(56918))
        RysujPaseryZnacznik(0.0, ImpositionState.BleedHeight - dlugosc, StringTable.StringTable.LookupString(56918))
        RysujPaseryZnacznik(ImpositionState.GripperWidth - dlugosc, 0.0, StringTable.StringTable.LookupString(56918))
        RysujPaseryZnacznik(ImpositionState.GripperWidth - dlugosc, ImpositionState.BleedHeight - dlugosc, StringTable.StringTable.LookupString(56918))

    End Sub
#End Region

#Region "Paski kontrolne"
    'Pozycja jest ustawianiana za pomoc pozycji wymiaru papieru 
    'Po obrocie pozycja startowa X jest na samym dole
    'Paski kontrolne po obrocie musz by narysowane w poziomie/"w uoyeniu starojawqnym"
    'Po obrocie pozycja startowa Y jest po lewej 
    'Pozycja startowa X srodka
    'Pozycja startowa Y srodka
    'Kazdy pasek rysujemy z osobna

    Public Sub RysujPasery2()
        ' Resets the shared register offset before any bar is placed.
        odsuniecie_pasera = 0

        Dim ocMar As Single = 0.0
        ' The mark-offset margin shifts the bars only when the margins switch is on.
        If My.Forms.Znaczniki_Marginesy.sb_MARGINESY.Value Then
            ocMar = ImpositionState.MarkOffsetMargin
        Else
            ocMar = 0.0
        End If

        If (My.Forms.Form_Glowna.ButtonX_ZnacznikiPasery2.Checked = True) Then 'NIE DZIAA PASK KONTROLNY NA EKRANIE
            'Pasek kontrolny poziomy
            If _
((SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346)) And
Not ImpositionState.IsGripperSingleMode) Then

                Dim indeks As Integer = 0
                If (ImpositionState.PlateRowCount > 1) Then
                    ' One bar between each pair of adjacent plate copies, so copies minus one
                    ' bars; RowOffsets is read one row ahead of CellHeightGrid.
                    For indeks = 1 To ImpositionState.PlateRowCount - 1
                        ' The first argument is built from top-margin values and the second from
                        ' left-margin values; e.g. with three rows the bars use RowOffsets rows 2
                        ' and 3 against CellHeightGrid rows 1 and 2.
                        RysujPasery2Znacznik(My.Settings.MarginesGorny + ImpositionState.GripperClearance + ImpositionState.SheetOffsetY + SettingsExporter.StripHeightLimit / 2 + ocMar + SettingsExporter.RowOffsets(indeks + 1, 0) - ImpositionState.CellHeightGrid(indeks, 0) / 2, My.Settings.MarginesLewy + ImpositionState.ScaleX + ImpositionState.SheetOffsetX)
                    Next
                End If
            End If

            If (SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436)) Then
                'Pasek kontrolny pionowy

                If (LayoutCalculator.HalfLayoutA(1, 1) = 0 Or LayoutCalculator.HalfLayoutA(1, 1) = 180) Then
                    ' At 0 or 180 degrees the guide offsets map straight to strip width and
                    ' height; angles other than the four tested leave the previous StripWidth and
                    ' StripHeight in place.
                    ImpositionState.StripWidth = ImpositionState.GuideOffsetG
                    ImpositionState.StripHeight = ImpositionState.GuideOffsetH
                End If
                If (LayoutCalculator.HalfLayoutA(1, 1) = 90 Or LayoutCalculator.HalfLayoutA(1, 1) = 270) Then
                    ' A quarter turn swaps the two guide offsets.
                    ImpositionState.StripWidth = ImpositionState.GuideOffsetH
                    ImpositionState.StripHeight = ImpositionState.GuideOffsetG
                End If


                Dim indeks As Integer = 0
                If (LayoutCalculator.ColumnCount > 1) Then
                    For indeks = 1 To LayoutCalculator.ColumnCount - 1
                        ' The arguments do not depend on indeks, so each of the ColumnCount minus
                        ' one calls receives the same position, shifted down by StripHeight.
                        RysujPasery2Znacznik(My.Settings.MarginesGorny + ImpositionState.GripperClearance + ImpositionState.SheetOffsetY + SettingsExporter.StripHeightLimit / 2 + ocMar + ImpositionState.StripHeight, My.Settings.MarginesLewy + ImpositionState.ScaleX + ImpositionState.SheetOffsetX)
                    Next
                End If
            End If
        End If 'sprawdza czy pasery 2 s zaznaczone (zblokowane s na ekranie)
    End Sub
#End Region

End Class

End Namespace
