' Places strips on the imposed sheet at up to three heights: along the top, along the bottom and
' centred in the band used for the cut line. Both methods read their switches and sizes from the
' Znaczniki_Paski form, margins from My.Settings and sheet geometry from
' App.Geometry.ImpositionState, so those must be set before either runs. RysujBrodzikiDefiniowane
' passes each computed y to RysujPasekPelneSekwencje. RysujBrodzikiZewnetrzne instead imports page
' 1 of a template chosen in ListBox1 and adds it, clipped sideways, to SourcePage.Elements. Each
' switch is tested on its own, so enabling several switches places several strips.
Imports ceTe.DynamicPDF
Imports System.Windows.Forms
Imports DevComponents.DotNetBar


Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works out a y in sheet units for each enabled position and passes it to
    ''' RysujPasekPelneSekwencje. The strip height comes from nud_Paski_WysokoscKostki. Nothing is
    ''' drawn when all three switches are off.
    ''' </summary>
    Public Sub RysujBrodzikiDefiniowane()
        Dim y As Single = 0
        'Rysowanie Brodzików
        If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value Then
            ' Top strip: the top margin shifted by ExtraOffsetTop minus ExtraOffsetLeft. With
            ' margin 10, ExtraOffsetTop 5 and ExtraOffsetLeft 2, y is 13.
            y = My.Settings.MarginesGorny + App.Geometry.ImpositionState.ExtraOffsetTop - App.Geometry.ImpositionState.ExtraOffsetLeft
            RysujPasekPelneSekwencje(y)
        End If
        If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value Then
            ' Bottom strip mirrors the top offset from the lower edge and then rises by the strip
            ' height, so the strip ends on that line. With margin 10, PaperHeightAdjust 300, the
            ' same offsets (3) and height 6, y is 10 + 300 - 3 - 6 = 301.
            y = My.Settings.MarginesGorny + App.Geometry.ImpositionState.PaperHeightAdjust - (App.Geometry.ImpositionState.ExtraOffsetTop - App.Geometry.ImpositionState.ExtraOffsetLeft) - Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_Paski_WysokoscKostki.Value)

            RysujPasekPelneSekwencje(y)
        End If
        ' VB's And does not short-circuit, so IsStripLayoutNeeded is called whenever this line
        ' runs, even if the switch is off.
        If My.Forms.Znaczniki_Paski.SB_PaseknaWycince.Value And SettingsExport.SettingsExporter.IsStripLayoutNeeded() Then
            ' Centres the strip in the band from GripperClearance down to PaperHeightAdjust minus
            ' MinimumMarginX. With margin 10, GripperClearance 12, PaperHeightAdjust 300,
            ' MinimumMarginX 8 and height 6, y is 10 + 12 + 140 - 3 = 159.
            y = My.Settings.MarginesGorny + App.Geometry.ImpositionState.GripperClearance + (App.Geometry.ImpositionState.PaperHeightAdjust - App.Geometry.ImpositionState.MinimumMarginX - App.Geometry.ImpositionState.GripperClearance) / 2 - Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_Paski_WysokoscKostki.Value / 2)
            RysujPasekPelneSekwencje(y)
        End If
    End Sub

    ''' <summary>
    ''' Places a template strip at the same three positions as RysujBrodzikiDefiniowane. The
    ''' TemplateNamesA entry names the file to import. The TemplateNamesB entry is parsed as a width
    ''' in output units. The TemplateNamesC entry is parsed as a height and scaled by ScaleFactor.
    ''' Three horizontal modes exist: untrimmed with a capped symmetric clip, trimmed and centred
    ''' with an uncapped symmetric clip, and trimmed left-aligned with the excess cut from the
    ''' right.
    ''' </summary>
    Public Sub RysujBrodzikiZewnetrzne()
        Dim y As Single = 0
        ' Without a selection nothing is added. The selected index is shifted by one, so item 0
        ' reads the entries at position 1 of TemplateNamesA, B and C.
        If CType(My.Forms.Znaczniki_Paski.ListBox1, ComboBox).SelectedIndex >= 0 Then
            If Not (My.Forms.Znaczniki_Paski.SB_PrzytnijPasek.Value) Then
                Dim x1 As Single = (My.Settings.MarginesLewy + App.Geometry.ImpositionState.PaperWidthAdjust / 2) * SettingsExport.SettingsExporter.UnitScale
                ' Half the difference between the template width and the paper width in output
                ' units. With a width of 600 and paper of 700, x2 is -50.
                Dim x2 As Single = (CDbl(App.Geometry.ImpositionState.TemplateNamesB(CType(My.Forms.Znaczniki_Paski.ListBox1, ComboBox).SelectedIndex + 1)) - App.Geometry.ImpositionState.PaperWidthAdjust * SettingsExport.SettingsExporter.UnitScale) / 2
                ' Capping at zero keeps x2 from going positive when the template is wider than the
                ' paper. Only the added nud_OdcieciePaska term can then raise the clip above zero.
                If x2 > 0 Then x2 = 0

                If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value Then
                    y = My.Settings.MarginesGorny + App.Geometry.ImpositionState.ExtraOffsetTop - App.Geometry.ImpositionState.ExtraOffsetLeft

                    ' The top template is placed and clipped with nud_OdcieciePaska, like the
                    ' bottom and cut-line placements. Positions
                    ' are sheet units times UnitScale, and scale 1.0 keeps the template at its own
                    ' size.
                    Dim iap As New Merger.ImportedPageArea(App.Geometry.ImpositionState.TemplateNamesA(CType(My.Forms.Znaczniki_Paski.ListBox1, ComboBox).SelectedIndex + 1), 1, (Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value) + My.Settings.MarginesLewy) * SettingsExport.SettingsExporter.UnitScale, y * SettingsExport.SettingsExporter.UnitScale, 1.0F)
                    ' The clip is x2 plus the offset in output units. With x2 = -50 and an offset
                    ' of 10, the clip is -40.
                    iap.Contents.ClipLeft = x2 + Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value) * SettingsExport.SettingsExporter.UnitScale
                    ' Setting ClipRight to ClipLeft applies the same clip to both edges, which
                    ' keeps the template centred on its own width.
                    iap.Contents.ClipRight = iap.Contents.ClipLeft

                    ' Each strip is a separate element on SourcePage. Repeated calls keep adding
                    ' elements; nothing here removes earlier ones.
                    App.Geometry.ImpositionState.SourcePage.Elements.Add(iap)
                End If

                If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value Then
                    ' Unlike the drawn strips, the height here is the template's own: the
                    ' TemplateNamesC entry times ScaleFactor, rounded to 5 decimals. It is
                    ' subtracted in sheet units before y is multiplied by UnitScale below.
                    y = My.Settings.MarginesGorny + App.Geometry.ImpositionState.PaperHeightAdjust - (App.Geometry.ImpositionState.ExtraOffsetTop - App.Geometry.ImpositionState.ExtraOffsetLeft) - Math.Round(CSng(CDbl(App.Geometry.ImpositionState.TemplateNamesC(CType(My.Forms.Znaczniki_Paski.ListBox1, ComboBox).SelectedIndex + 1)) * SettingsExport.SettingsExporter.ScaleFactor), 5)

                    Dim iap As New Merger.ImportedPageArea(App.Geometry.ImpositionState.TemplateNamesA(CType(My.Forms.Znaczniki_Paski.ListBox1, ComboBox).SelectedIndex + 1), 1, (Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value) + My.Settings.MarginesLewy) * SettingsExport.SettingsExporter.UnitScale, y * SettingsExport.SettingsExporter.UnitScale, 1.0F)
                    iap.Contents.ClipLeft = x2 + Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value) * SettingsExport.SettingsExporter.UnitScale
                    iap.Contents.ClipRight = iap.Contents.ClipLeft

                    App.Geometry.ImpositionState.SourcePage.Elements.Add(iap)

                End If
                If My.Forms.Znaczniki_Paski.SB_PaseknaWycince.Value And SettingsExport.SettingsExporter.IsStripLayoutNeeded() Then
                    ' Same centring as for the drawn strips, but half the scaled template height
                    ' is subtracted in place of half of nud_Paski_WysokoscKostki.
                    y = My.Settings.MarginesGorny + App.Geometry.ImpositionState.GripperClearance + (App.Geometry.ImpositionState.PaperHeightAdjust - App.Geometry.ImpositionState.MinimumMarginX - App.Geometry.ImpositionState.GripperClearance) / 2 - Math.Round(CSng(CDbl(App.Geometry.ImpositionState.TemplateNamesC(CType(My.Forms.Znaczniki_Paski.ListBox1, ComboBox).SelectedIndex + 1)) * SettingsExport.SettingsExporter.ScaleFactor), 5) / 2
                    Dim iap As New Merger.ImportedPageArea(App.Geometry.ImpositionState.TemplateNamesA(CType(My.Forms.Znaczniki_Paski.ListBox1, ComboBox).SelectedIndex + 1), 1, (Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value) + My.Settings.MarginesLewy) * SettingsExport.SettingsExporter.UnitScale, y * SettingsExport.SettingsExporter.UnitScale, 1.0F)
                    iap.Contents.ClipLeft = x2 + Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value) * SettingsExport.SettingsExporter.UnitScale
                    iap.Contents.ClipRight = iap.Contents.ClipLeft

                    App.Geometry.ImpositionState.SourcePage.Elements.Add(iap)
                End If

            Else
                ' Trimmed and centred: same placement and symmetric clip as the untrimmed case,
                ' except that x2 is not capped at zero.
                If My.Forms.Znaczniki_Paski.SB_Wycentrowany.Value Then
                    Dim x1 As Single = (My.Settings.MarginesLewy + App.Geometry.ImpositionState.PaperWidthAdjust / 2) * SettingsExport.SettingsExporter.UnitScale
                    Dim x2 As Single = (CDbl(App.Geometry.ImpositionState.TemplateNamesB(CType(My.Forms.Znaczniki_Paski.ListBox1, ComboBox).SelectedIndex + 1)) - App.Geometry.ImpositionState.PaperWidthAdjust * SettingsExport.SettingsExporter.UnitScale) / 2
                    If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value Then
                        y = My.Settings.MarginesGorny + App.Geometry.ImpositionState.ExtraOffsetTop - App.Geometry.ImpositionState.ExtraOffsetLeft
                        Dim iap As New Merger.ImportedPageArea(App.Geometry.ImpositionState.TemplateNamesA(CType(My.Forms.Znaczniki_Paski.ListBox1, ComboBox).SelectedIndex + 1), 1, (Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value) + My.Settings.MarginesLewy) * SettingsExport.SettingsExporter.UnitScale, y * SettingsExport.SettingsExporter.UnitScale, 1.0F)
                        iap.Contents.ClipLeft = x2 + Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value) * SettingsExport.SettingsExporter.UnitScale
                        iap.Contents.ClipRight = iap.Contents.ClipLeft
                        App.Geometry.ImpositionState.SourcePage.Elements.Add(iap)
                    End If

                    If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value Then
                        y = My.Settings.MarginesGorny + App.Geometry.ImpositionState.PaperHeightAdjust - (App.Geometry.ImpositionState.ExtraOffsetTop - App.Geometry.ImpositionState.ExtraOffsetLeft) - Math.Round(CSng(CDbl(App.Geometry.ImpositionState.TemplateNamesC(CType(My.Forms.Znaczniki_Paski.ListBox1, ComboBox).SelectedIndex + 1)) * SettingsExport.SettingsExporter.ScaleFactor), 5)
                        Dim iap As New Merger.ImportedPageArea(App.Geometry.ImpositionState.TemplateNamesA(CType(My.Forms.Znaczniki_Paski.ListBox1, ComboBox).SelectedIndex + 1), 1, (Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value) + My.Settings.MarginesLewy) * SettingsExport.SettingsExporter.UnitScale, y * SettingsExport.SettingsExporter.UnitScale, 1.0F)
                        iap.Contents.ClipLeft = x2 + Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value) * SettingsExport.SettingsExporter.UnitScale
                        iap.Contents.ClipRight = iap.Contents.ClipLeft
                        App.Geometry.ImpositionState.SourcePage.Elements.Add(iap)
                    End If
                    If My.Forms.Znaczniki_Paski.SB_PaseknaWycince.Value And SettingsExport.SettingsExporter.IsStripLayoutNeeded() Then
                        y = My.Settings.MarginesGorny + App.Geometry.ImpositionState.GripperClearance + (App.Geometry.ImpositionState.PaperHeightAdjust - App.Geometry.ImpositionState.MinimumMarginX - App.Geometry.ImpositionState.GripperClearance) / 2 - Math.Round(CSng(CDbl(App.Geometry.ImpositionState.TemplateNamesC(CType(My.Forms.Znaczniki_Paski.ListBox1, ComboBox).SelectedIndex + 1)) * SettingsExport.SettingsExporter.ScaleFactor), 5) / 2
                        Dim iap As New Merger.ImportedPageArea(App.Geometry.ImpositionState.TemplateNamesA(CType(My.Forms.Znaczniki_Paski.ListBox1, ComboBox).SelectedIndex + 1), 1, (Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value) + My.Settings.MarginesLewy) * SettingsExport.SettingsExporter.UnitScale, y * SettingsExport.SettingsExporter.UnitScale, 1.0F)
                        iap.Contents.ClipLeft = x2 + Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value) * SettingsExport.SettingsExporter.UnitScale
                        iap.Contents.ClipRight = iap.Contents.ClipLeft
                        App.Geometry.ImpositionState.SourcePage.Elements.Add(iap)
                    End If

                End If
                ' Tests the complement of the check above, so exactly one of the two trimmed
                ' branches runs.
                If Not (My.Forms.Znaczniki_Paski.SB_Wycentrowany.Value) Then
                    Dim x1 As Single = (My.Settings.MarginesLewy + App.Geometry.ImpositionState.PaperWidthAdjust / 2) * SettingsExport.SettingsExporter.UnitScale
                    ' Template width minus the paper width narrowed by the offset on each side.
                    ' With a width of 800, paper of 700 and an offset of 10 (all in output units),
                    ' x2 is 800 - 680 = 120.
                    Dim x2 As Single = CDbl(App.Geometry.ImpositionState.TemplateNamesB(CType(My.Forms.Znaczniki_Paski.ListBox1, ComboBox).SelectedIndex + 1)) - (App.Geometry.ImpositionState.PaperWidthAdjust * SettingsExport.SettingsExporter.UnitScale - Convert.ToSingle(2 * My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value) * SettingsExport.SettingsExporter.UnitScale)
                    If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value Then
                        y = My.Settings.MarginesGorny + App.Geometry.ImpositionState.ExtraOffsetTop - App.Geometry.ImpositionState.ExtraOffsetLeft
                        Dim iap As New Merger.ImportedPageArea(App.Geometry.ImpositionState.TemplateNamesA(CType(My.Forms.Znaczniki_Paski.ListBox1, ComboBox).SelectedIndex + 1), 1, (Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value) + My.Settings.MarginesLewy) * SettingsExport.SettingsExporter.UnitScale, y * SettingsExport.SettingsExporter.UnitScale, 1.0F)
                        ' Keeps the left edge of the template in place.
                        iap.Contents.ClipLeft = 0
                        ' Cuts x2 off the right side only. In the example, 120 is removed and 680
                        ' remains visible, starting at the offset from the left margin.
                        iap.Contents.ClipRight = x2
                        App.Geometry.ImpositionState.SourcePage.Elements.Add(iap)
                    End If

                    If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value Then
                        y = My.Settings.MarginesGorny + App.Geometry.ImpositionState.PaperHeightAdjust - (App.Geometry.ImpositionState.ExtraOffsetTop - App.Geometry.ImpositionState.ExtraOffsetLeft) - Math.Round(CSng(CDbl(App.Geometry.ImpositionState.TemplateNamesC(CType(My.Forms.Znaczniki_Paski.ListBox1, ComboBox).SelectedIndex + 1)) * SettingsExport.SettingsExporter.ScaleFactor), 5)
                        Dim iap As New Merger.ImportedPageArea(App.Geometry.ImpositionState.TemplateNamesA(CType(My.Forms.Znaczniki_Paski.ListBox1, ComboBox).SelectedIndex + 1), 1, (Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value) + My.Settings.MarginesLewy) * SettingsExport.SettingsExporter.UnitScale, y * SettingsExport.SettingsExporter.UnitScale, 1.0F)
                        iap.Contents.ClipLeft = 0
                        iap.Contents.ClipRight = x2
                        App.Geometry.ImpositionState.SourcePage.Elements.Add(iap)
                    End If
                    ' As above, And evaluates IsStripLayoutNeeded even when the cut-line switch is
                    ' off.
                    If My.Forms.Znaczniki_Paski.SB_PaseknaWycince.Value And SettingsExport.SettingsExporter.IsStripLayoutNeeded() Then
                        y = My.Settings.MarginesGorny + App.Geometry.ImpositionState.GripperClearance + (App.Geometry.ImpositionState.PaperHeightAdjust - App.Geometry.ImpositionState.MinimumMarginX - App.Geometry.ImpositionState.GripperClearance) / 2 - Math.Round(CSng(CDbl(App.Geometry.ImpositionState.TemplateNamesC(CType(My.Forms.Znaczniki_Paski.ListBox1, ComboBox).SelectedIndex + 1)) * SettingsExport.SettingsExporter.ScaleFactor), 5) / 2
                        Dim iap As New Merger.ImportedPageArea(App.Geometry.ImpositionState.TemplateNamesA(CType(My.Forms.Znaczniki_Paski.ListBox1, ComboBox).SelectedIndex + 1), 1, (Convert.ToSingle(My.Forms.Znaczniki_Paski.nud_OdcieciePaska.Value) + My.Settings.MarginesLewy) * SettingsExport.SettingsExporter.UnitScale, y * SettingsExport.SettingsExporter.UnitScale, 1.0F)
                        iap.Contents.ClipLeft = 0
                        iap.Contents.ClipRight = x2
                        App.Geometry.ImpositionState.SourcePage.Elements.Add(iap)
                    End If

                End If

            End If

        End If


    End Sub

End Class
End Namespace
