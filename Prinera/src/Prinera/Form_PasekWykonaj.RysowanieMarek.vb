' Draws pairs of filled triangular marks, each with a rotated text label, onto the current
' imposition source page, one pair for each mark kind that applies. When the active source tab is
' "L", the kinds come from a grid cell on the main form. When it is "A", they come from the
' double-sided buttons or from SheetData flags. Any other tab value draws nothing. Positions come
' either from plate size, paper size and margin settings on the main form (offset mode with the
' sheet shown) or from the page size passed in, and all of them are scaled by
' SettingsExporter.UnitScale. Every element is appended to ImpositionState.SourcePage, so that
' page must exist before the call.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Merger
Imports ceTe.DynamicPDF.PageElements
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.Editors.DateTimeAdv
Imports O2S.Components.PDFRender4NET
Imports System.Drawing.Printing
Imports System.Globalization.CultureInfo
Imports PrineraLicenseService
Imports System.Windows.Forms.VisualStyles
Imports DevComponents.DotNetBar.Controls
Imports System.ComponentModel
Imports SettingsExport
Imports App.Geometry
Imports KeyHandling

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

#Region "RYSOWANIE MARKI"

    ''' <summary>
    ''' H1pt acts as the page width (right-edge x and horizontal centre) and V1pt as the page height
    ''' (bottom y and vertical centre). Kompletm is a row index that is read only on the "L" path.
    ''' </summary>
    Public Sub RysowanieMarek(ByVal H1pt As Single, ByVal V1pt As Single, ByVal Kompletm As Integer)
        Dim HPozM As Single
        Dim VPozM As Single
        Dim VPozLB As Single
        Dim Xtemp As Single
        Dim VPozRU As Single
        Dim VPozDU As Single
        Dim RysujM1 As Boolean = False
        Dim RysujM2 As Boolean = False

        ' Horizontal centre shared by the top and bottom marks on both paths; for example, an H1pt
        ' of 600 gives 300.
        Xtemp = H1pt / 2
        If SettingsExporter.ActiveSourceTab = "L" Then

            ' InStr returns a position above zero when the abbreviation occurs anywhere in the
            ' cell text. The two checks are independent, so a cell holding both abbreviations
            ' draws both pairs.
            If InStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), Kompletm).Value, My.Resources.ResourceStrings.skrotMB) > 0 Then
                RysujM1 = True
            End If
            If InStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(76618), Kompletm).Value, My.Resources.ResourceStrings.skrotMC) > 0 Then
                RysujM2 = True
            End If

            ' Left and right edge pair. Here HPozM holds the y of the triangle centre and VPozM
            ' holds the x inset from the edges.
            If RysujM1 Then
                ' MARKI 1
                If Form_Glowna.RB_TrybOffsetowy.Value And Form_Glowna.sb_PokazujArkusz.Value Then
                    ' Vertical centre of the paper on the plate. For example, plate height 1000,
                    ' paper height 700, bottom margin 20 and Lapki 10 give ((1000-700)-20+10)+350
                    ' = 640, times UnitScale.
                    HPozM = (((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value) - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) + (Form_Glowna.NUD_RPapieru_Wys_I.Value / 2)) * SettingsExporter.UnitScale
                    ' Centres the paper across the plate width; a plate 1100 wide with paper 1000
                    ' wide gives an inset of 50.
                    VPozM = ((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * SettingsExporter.UnitScale
                    ' The paper height becomes the label width, so the rotated label spans the
                    ' paper's length rather than the whole page.
                    VPozRU = Form_Glowna.NUD_RPapieru_Wys_I.Value * SettingsExporter.UnitScale
                    ' Shifts the page height by Lapki minus the bottom margin; V1pt 800 with Lapki
                    ' 10 and margin 20 gives 790 at a scale of 1.
                    VPozLB = V1pt + ((Form_Glowna.NUD_Lapki_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value) * SettingsExporter.UnitScale)
                Else
                    ' Without offset mode and the sheet shown, the marks sit on the page edges at
                    ' half the page height, and the labels span the full page height.
                    HPozM = V1pt / 2
                    VPozM = 0
                    VPozRU = V1pt
                    VPozLB = V1pt
                End If

                Dim MarkaForm As Path
                ' The closed path with equal line and fill colours forms a filled triangle. Its
                ' base of 30 scaled units lies on the left edge and its apex points 15 units
                ' inward.
                MarkaForm = New Path(VPozM, HPozM - (15 * SettingsExporter.UnitScale), _darkRedColor, _darkRedColor, 0, LineStyle.Solid, True)
                MarkaForm.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(VPozM, HPozM + (15 * SettingsExporter.UnitScale)))
                MarkaForm.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(VPozM + (15 * SettingsExporter.UnitScale), HPozM))
                ImpositionState.SourcePage.Elements.Add(MarkaForm)

                ' The label sits 5 units right of the triangle base and is turned 270 degrees so
                ' its text runs along the left edge, right-aligned within VPozRU.
                Dim MarkaTekst As New ceTe.DynamicPDF.PageElements.Label(My.Resources.ResourceStrings.txtMB, 5 + VPozM, VPozLB, VPozRU, 20 * SettingsExporter.UnitScale,
                Form_Glowna.MyFontBoldH, 16, TextAlign.Right, cmykWhite)
                CType(MarkaTekst, ceTe.DynamicPDF.PageElements.RotatingPageElement).Angle = 270
                ImpositionState.SourcePage.Elements.Add(MarkaTekst)

                Dim MarkaForm2 As Path
                ' Mirror of the left triangle: the base lies at H1pt minus the same inset and the
                ' apex points left.
                MarkaForm2 = New Path(H1pt - VPozM, HPozM - (15 * SettingsExporter.UnitScale), _darkRedColor, _darkRedColor, 0, LineStyle.Solid, True)
                MarkaForm2.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(H1pt - VPozM, HPozM + (15 * SettingsExporter.UnitScale)))
                MarkaForm2.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(H1pt - VPozM - (15 * SettingsExporter.UnitScale), HPozM))
                ImpositionState.SourcePage.Elements.Add(MarkaForm2)

                ' The anchor y is VPozLB minus the label width VPozRU, which offsets it for the
                ' opposite 90-degree turn used on the right edge.
                Dim MarkaTekst2 As New ceTe.DynamicPDF.PageElements.Label(My.Resources.ResourceStrings.txtMB, H1pt - VPozM - 5, VPozLB - VPozRU,
                VPozRU, 20 * SettingsExporter.UnitScale, Form_Glowna.MyFontBoldH, 16, TextAlign.Right, cmykWhite)
                CType(MarkaTekst2, ceTe.DynamicPDF.PageElements.RotatingPageElement).Angle = 90
                ImpositionState.SourcePage.Elements.Add(MarkaTekst2)
            End If


            ' Top and bottom pair at the horizontal centre. Positions are recomputed because the
            ' previous block reused the same variables.
            If RysujM2 Then
                ' MARKI 2
                If Form_Glowna.RB_TrybOffsetowy.Value And Form_Glowna.sb_PokazujArkusz.Value Then
                    ' Here VPozM is the y of the top mark: the mark-1 centre offset without the
                    ' half paper height, so 1000-700-20+10 = 290 in the earlier example.
                    VPozM = ((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value) - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) * SettingsExporter.UnitScale
                    ' Here HPozM is the label width, set to the full plate width.
                    HPozM = Form_Glowna.NUD_RPlyty_Szer_I.Value * SettingsExporter.UnitScale
                    ' This is V1pt + (Lapki - margin) * UnitScale, the same shift as VPozLB, for
                    ' example 790.
                    VPozDU = V1pt - ((-Form_Glowna.NUD_Lapki_I.Value) + Form_Glowna.NUD_MarginesDolny_I.Value) * SettingsExporter.UnitScale
                Else
                    ' In the fallback the top mark sits at y 0 and the bottom mark at the page
                    ' height, and the labels span the page width.
                    VPozM = 0
                    HPozM = H1pt
                    VPozDU = V1pt
                End If

                Dim MarkaForm As Path
                ' Triangle base along the top edge, 30 units wide, with its apex 15 units
                ' downward.
                MarkaForm = New Path(Xtemp - (15 * SettingsExporter.UnitScale), VPozM, _blueColor, _blueColor, 0, LineStyle.Solid, True)
                MarkaForm.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(Xtemp + (15 * SettingsExporter.UnitScale), VPozM))
                MarkaForm.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(Xtemp, VPozM + (15 * SettingsExporter.UnitScale)))
                ImpositionState.SourcePage.Elements.Add(MarkaForm)

                ' The label starts at x 0, 5 units below the top mark, and is right-aligned across
                ' width HPozM.
                Dim MarkaTekst As New ceTe.DynamicPDF.PageElements.Label(My.Resources.ResourceStrings.txtMC, 0, VPozM + 5, HPozM, 20 * SettingsExporter.UnitScale,
                      Form_Glowna.MyFontBoldH, 16, TextAlign.Right, cmykWhite)
                CType(MarkaTekst, ceTe.DynamicPDF.PageElements.RotatingPageElement).Angle = 0
                ImpositionState.SourcePage.Elements.Add(MarkaTekst)

                Dim MarkaForm2 As Path
                ' Bottom triangle with its base at VPozDU and its apex pointing up.
                MarkaForm2 = New Path(Xtemp - (15 * SettingsExporter.UnitScale), VPozDU, _blueColor, _blueColor, 0, LineStyle.Solid, True)
                MarkaForm2.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(Xtemp + (15 * SettingsExporter.UnitScale), VPozDU))
                MarkaForm2.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(Xtemp, VPozDU - (15 * SettingsExporter.UnitScale)))
                ImpositionState.SourcePage.Elements.Add(MarkaForm2)

                ' This label is anchored at x = HPozM and turned 180 degrees, so it reads upside
                ' down relative to the top label.
                Dim MarkaTekst2 As New ceTe.DynamicPDF.PageElements.Label(My.Resources.ResourceStrings.txtMC, HPozM, VPozDU - 5, HPozM, 20 * SettingsExporter.UnitScale,
                Form_Glowna.MyFontBoldH, 16, TextAlign.Right, cmykWhite)
                CType(MarkaTekst2, ceTe.DynamicPDF.PageElements.RotatingPageElement).Angle = 180
                ImpositionState.SourcePage.Elements.Add(MarkaTekst2)
            End If
        End If
        ' This is a separate test from the "L" branch; because ActiveSourceTab holds one value, at
        ' most one branch runs.
        If SettingsExporter.ActiveSourceTab = "A" Then
            ' Outside gripper single mode, the full or partial double-sided C buttons enable mark
            ' 2 and the B buttons enable mark 1.
            If Not ImpositionState.IsGripperSingleMode Then
                If Form_Glowna.ButtonX_DwustronnyPelnyC.Checked Or Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked Then
                    RysujM2 = True
                End If
                If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked Or Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked Then
                    RysujM1 = True
                End If
            End If
            ' This condition is the complement of the earlier one, so the flags come either from
            ' the buttons or from SheetData, never from both.
            If ImpositionState.IsGripperSingleMode Then
                If SheetData.Mirrored Or SheetData.LineTemplate Then RysujM2 = True
                If SheetData.DoubleSided Or SheetData.StandardTemplate Then RysujM1 = True
            End If

            'MARKI 2 *******************
            If RysujM2 Then
                ' Same mark-2 geometry as the "L" path; a change here must be mirrored there to
                ' keep both tabs consistent.
                If Form_Glowna.RB_TrybOffsetowy.Value And Form_Glowna.sb_PokazujArkusz.Value Then
                    VPozM = ((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value) - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) * SettingsExporter.UnitScale
                    HPozM = Form_Glowna.NUD_RPlyty_Szer_I.Value * SettingsExporter.UnitScale
                    VPozDU = V1pt - ((-Form_Glowna.NUD_Lapki_I.Value) + Form_Glowna.NUD_MarginesDolny_I.Value) * SettingsExporter.UnitScale
                Else
                    VPozM = 0
                    HPozM = H1pt
                    VPozDU = V1pt
                End If

                ' On this path mark 2 is added before mark 1, the reverse of the "L" path. The
                ' order only decides which elements are appended to the page first.
                Dim MarkaForm2 As Path
                MarkaForm2 = New Path(Xtemp - (15 * SettingsExporter.UnitScale), VPozM, _blueColor, _blueColor, 0, LineStyle.Solid, True)
                MarkaForm2.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(Xtemp + (15 * SettingsExporter.UnitScale), VPozM))
                MarkaForm2.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(Xtemp, VPozM + (15 * SettingsExporter.UnitScale)))
                ImpositionState.SourcePage.Elements.Add(MarkaForm2)

                Dim MarkaTekst2 As New ceTe.DynamicPDF.PageElements.Label(My.Resources.ResourceStrings.txtMC, 0, VPozM + 5, HPozM, 20 * SettingsExporter.UnitScale,
                Form_Glowna.MyFontBoldH, 16, TextAlign.Right, cmykWhite)
                CType(MarkaTekst2, ceTe.DynamicPDF.PageElements.RotatingPageElement).Angle = 0
                ImpositionState.SourcePage.Elements.Add(MarkaTekst2)

                ' Bottom triangle, apex pointing up, mirroring the top one about the page's
                ' vertical extent.
                Dim MarkaForm2a As Path
                MarkaForm2a = New Path(Xtemp - (15 * SettingsExporter.UnitScale), VPozDU, _blueColor, _blueColor, 0, LineStyle.Solid, True)
                MarkaForm2a.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(Xtemp + (15 * SettingsExporter.UnitScale), VPozDU))
                MarkaForm2a.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(Xtemp, VPozDU - (15 * SettingsExporter.UnitScale)))
                ImpositionState.SourcePage.Elements.Add(MarkaForm2a)

                Dim MarkaTekst2a As New ceTe.DynamicPDF.PageElements.Label(My.Resources.ResourceStrings.txtMC, HPozM, VPozDU - 5, HPozM, 20 * SettingsExporter.UnitScale,
                Form_Glowna.MyFontBoldH, 16, TextAlign.Right, cmykWhite)
                CType(MarkaTekst2a, ceTe.DynamicPDF.PageElements.RotatingPageElement).Angle = 180
                ImpositionState.SourcePage.Elements.Add(MarkaTekst2a)
            End If


            ' MARKI 1 *********************
            If RysujM1 Then
                ' Same mark-1 geometry as the "L" path, recomputed because the mark-2 block
                ' overwrote HPozM and VPozM.
                If Form_Glowna.RB_TrybOffsetowy.Value And Form_Glowna.sb_PokazujArkusz.Value Then
                    HPozM = (((Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value) - Form_Glowna.NUD_MarginesDolny_I.Value + Form_Glowna.NUD_Lapki_I.Value) + (Form_Glowna.NUD_RPapieru_Wys_I.Value / 2)) * SettingsExporter.UnitScale
                    VPozM = ((Form_Glowna.NUD_RPlyty_Szer_I.Value - Form_Glowna.NUD_RPapieru_Szer_I.Value) / 2) * SettingsExporter.UnitScale
                    VPozRU = Form_Glowna.NUD_RPapieru_Wys_I.Value * SettingsExporter.UnitScale
                    VPozLB = V1pt + ((Form_Glowna.NUD_Lapki_I.Value - Form_Glowna.NUD_MarginesDolny_I.Value) * SettingsExporter.UnitScale)
                Else
                    HPozM = V1pt / 2
                    VPozM = 0
                    VPozRU = V1pt
                    VPozLB = V1pt
                End If

                ' Left filled triangle with its base on the edge inset and its apex 15 units
                ' toward the page.
                Dim MarkaForm As Path
                MarkaForm = New Path(VPozM, HPozM - (15 * SettingsExporter.UnitScale), _darkRedColor, _darkRedColor, 0, LineStyle.Solid, True)
                MarkaForm.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(VPozM, HPozM + (15 * SettingsExporter.UnitScale)))
                MarkaForm.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(VPozM + (15 * SettingsExporter.UnitScale), HPozM))
                ImpositionState.SourcePage.Elements.Add(MarkaForm)

                Dim MarkaTekst As New ceTe.DynamicPDF.PageElements.Label(My.Resources.ResourceStrings.txtMB, 5 + VPozM, VPozLB, VPozRU, 20 * SettingsExporter.UnitScale,
                      Form_Glowna.MyFontBoldH, 16, TextAlign.Right, cmykWhite)
                CType(MarkaTekst, ceTe.DynamicPDF.PageElements.RotatingPageElement).Angle = 270
                ImpositionState.SourcePage.Elements.Add(MarkaTekst)

                Dim MarkaForm2 As Path
                MarkaForm2 = New Path(H1pt - VPozM, HPozM - (15 * SettingsExporter.UnitScale), _darkRedColor, _darkRedColor, 0, LineStyle.Solid, True)
                MarkaForm2.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(H1pt - VPozM, HPozM + (15 * SettingsExporter.UnitScale)))
                MarkaForm2.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(H1pt - VPozM - (15 * SettingsExporter.UnitScale), HPozM))
                ImpositionState.SourcePage.Elements.Add(MarkaForm2)

                ' Right-edge label built the same way as on the "L" path, anchored at VPozLB minus
                ' VPozRU and turned 90 degrees.
                Dim MarkaTekst2 As New ceTe.DynamicPDF.PageElements.Label(My.Resources.ResourceStrings.txtMB, H1pt - VPozM - 5, VPozLB - VPozRU,
                VPozRU, 20 * SettingsExporter.UnitScale, Form_Glowna.MyFontBoldH, 16, TextAlign.Right, cmykWhite)
                CType(MarkaTekst2, ceTe.DynamicPDF.PageElements.RotatingPageElement).Angle = 90
                ImpositionState.SourcePage.Elements.Add(MarkaTekst2)
            End If
        End If
    End Sub

#End Region 'RYSOWANIE MARKI

End Class
End Namespace
