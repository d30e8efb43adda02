' Draws cross-shaped marks and places description text on the imposition source page held in
' App.Geometry.ImpositionState. RysujPasery2Znacznik adds two crosses of Line elements, one at the
' given point and a mirrored one measured back from the paper width. DodajOpis sets the strip size
' from the active tab and rotation and picks a size from the option boxes. It then refreshes
' FontCache entries for ink slots 5 to 8 and calls each enabled placement routine. All steps read
' and write shared fields in ImpositionState and SettingsExporter rather than passing values.
Imports System.Management
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Exceptions
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.DotNetBar.Layout

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each cross is a horizontal line of length H1+H2 at Yp plus a vertical line from Yp-V1 to
    ''' Yp+V2. Coordinates are multiplied by UnitScale, but thickness and colour are not. Example:
    ''' Xp=10, H1=3, H2=2, V1=V2=4 gives a horizontal line from 10 to 15 and a vertical one at x=13
    ''' spanning Yp-4 to Yp+4.
    ''' </summary>
    Sub RysujPasery2Znacznik(ByVal Yp As Single, ByVal Xp As Single)
        Dim GrubPasa2 As Single = Znaczniki_BrutPas.nud_PaseryGrubosc2.Value

        App.Geometry.ImpositionState.SourcePage.Elements.Add(New Line(Xp * SettingsExport.SettingsExporter.UnitScale, Yp * SettingsExport.SettingsExporter.UnitScale, (Xp + Znaczniki_BrutPas.H1.Value + Znaczniki_BrutPas.H2.Value) * SettingsExport.SettingsExporter.UnitScale, Yp * SettingsExport.SettingsExporter.UnitScale, GrubPasa2, Znaczniki_BrutPas.KZP2))
        App.Geometry.ImpositionState.SourcePage.Elements.Add(New Line((Xp + Znaczniki_BrutPas.H1.Value) * SettingsExport.SettingsExporter.UnitScale, (Yp - Znaczniki_BrutPas.V1.Value) * SettingsExport.SettingsExporter.UnitScale, (Xp + Znaczniki_BrutPas.H1.Value) * SettingsExport.SettingsExporter.UnitScale, (Yp + Znaczniki_BrutPas.V2.Value) * SettingsExport.SettingsExporter.UnitScale, GrubPasa2, Znaczniki_BrutPas.KZP2))

        ' The second cross ends at R = Xp+PaperWidthAdjust-2*najdluzszy_znacznik-2*ScaleX and
        ' starts at R-H1-H2.
        App.Geometry.ImpositionState.SourcePage.Elements.Add(New Line((App.Geometry.ImpositionState.PaperWidthAdjust + Xp - Znaczniki_BrutPas.H1.Value - 2 * najdluzszy_znacznik - Znaczniki_BrutPas.H2.Value - App.Geometry.ImpositionState.ScaleX - App.Geometry.ImpositionState.ScaleX) * SettingsExport.SettingsExporter.UnitScale, Yp * SettingsExport.SettingsExporter.UnitScale, (Xp + App.Geometry.ImpositionState.PaperWidthAdjust - 2 * najdluzszy_znacznik - App.Geometry.ImpositionState.ScaleX - App.Geometry.ImpositionState.ScaleX) * SettingsExport.SettingsExporter.UnitScale, Yp * SettingsExport.SettingsExporter.UnitScale, GrubPasa2, Znaczniki_BrutPas.KZP2))
        ' Its vertical line sits at R-H1, which is H2 from the left end rather than H1, so it
        ' mirrors the first cross.
        App.Geometry.ImpositionState.SourcePage.Elements.Add(New Line((App.Geometry.ImpositionState.PaperWidthAdjust + Xp - Znaczniki_BrutPas.H1.Value - 2 * najdluzszy_znacznik - App.Geometry.ImpositionState.ScaleX - App.Geometry.ImpositionState.ScaleX) * SettingsExport.SettingsExporter.UnitScale, (Yp - Znaczniki_BrutPas.V1.Value) * SettingsExport.SettingsExporter.UnitScale, (App.Geometry.ImpositionState.PaperWidthAdjust + Xp - Znaczniki_BrutPas.H1.Value - 2 * najdluzszy_znacznik - App.Geometry.ImpositionState.ScaleX - App.Geometry.ImpositionState.ScaleX) * SettingsExport.SettingsExporter.UnitScale, (Yp + Znaczniki_BrutPas.V2.Value) * SettingsExport.SettingsExporter.UnitScale, GrubPasa2, Znaczniki_BrutPas.KZP2))


    End Sub

    Sub DodajOpis()
        ' On this tab the strip size comes straight from the guide offsets, with no rotation
        ' check.
        If SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
            App.Geometry.ImpositionState.StripWidth = App.Geometry.ImpositionState.GuideOffsetG
            App.Geometry.ImpositionState.StripHeight = App.Geometry.ImpositionState.GuideOffsetH
        End If

        If SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
            ' On this tab HalfLayoutA(1,1) holds a rotation. At 0 or 180 the offsets are kept as
            ' they are, and at 90 or 270 width and height are swapped. Any other value leaves
            ' StripWidth and StripHeight unchanged.
            If (Imposition.LayoutCalculator.HalfLayoutA(1, 1) = 0 Or Imposition.LayoutCalculator.HalfLayoutA(1, 1) = 180) Then
                App.Geometry.ImpositionState.StripWidth = App.Geometry.ImpositionState.GuideOffsetG
                App.Geometry.ImpositionState.StripHeight = App.Geometry.ImpositionState.GuideOffsetH
            End If
            If (Imposition.LayoutCalculator.HalfLayoutA(1, 1) = 90 Or Imposition.LayoutCalculator.HalfLayoutA(1, 1) = 270) Then
                App.Geometry.ImpositionState.StripWidth = App.Geometry.ImpositionState.GuideOffsetH
                App.Geometry.ImpositionState.StripHeight = App.Geometry.ImpositionState.GuideOffsetG
            End If
        End If

        ' The checks run in order, so if several boxes are ticked the last one (up to 14) wins. If
        ' none is ticked, MarginLeft keeps its earlier value. The value is later passed to each
        ' placement routine.
        If Znaczniki_Opis.Pt5Box.Checked = True Then SettingsExport.SettingsExporter.MarginLeft = 5
        If Znaczniki_Opis.Pt7Box.Checked = True Then SettingsExport.SettingsExporter.MarginLeft = 7
        If Znaczniki_Opis.Pt10Box.Checked = True Then SettingsExport.SettingsExporter.MarginLeft = 10
        If Znaczniki_Opis.Pt12Box.Checked = True Then SettingsExport.SettingsExporter.MarginLeft = 12
        If Znaczniki_Opis.Pt14Box.Checked = True Then SettingsExport.SettingsExporter.MarginLeft = 14

        ' The entry key is the slot's text, and empty text or the literal "zespolu" is skipped.
        ' Removing before adding replaces any old entry with that name. The value joins the C, M,
        ' Y and K descriptions for slot 5 with two spaces between them. `And` evaluates every
        ' operand, so no operand may rely on an earlier one being true.
        If Znaczniki_Opis.InkSwitch5.Value = True And Znaczniki_Opis.K5_text.Text <> "" And Znaczniki_Opis.K5_text.Text <> "zespolu" Then
            SettingsExport.SettingsExporter.FontCache.Remove(Znaczniki_Opis.K5_text.Text)
            SettingsExport.SettingsExporter.FontCache.Add(Znaczniki_Opis.K5_text.Text, Znaczniki_Opis.Tablica_C_Opis(5) & "  " & Znaczniki_Opis.Tablica_M_Opis(5) & "  " & Znaczniki_Opis.Tablica_Y_Opis(5) & "  " & Znaczniki_Opis.Tablica_K_Opis(5))
        End If

        If Znaczniki_Opis.InkSwitch6.Value = True And Znaczniki_Opis.K6_text.Text <> "" And Znaczniki_Opis.K6_text.Text <> "zespolu" Then
            SettingsExport.SettingsExporter.FontCache.Remove(Znaczniki_Opis.K6_text.Text)
            SettingsExport.SettingsExporter.FontCache.Add(Znaczniki_Opis.K6_text.Text, Znaczniki_Opis.Tablica_C_Opis(6) & "  " & Znaczniki_Opis.Tablica_M_Opis(6) & "  " & Znaczniki_Opis.Tablica_Y_Opis(6) & "  " & Znaczniki_Opis.Tablica_K_Opis(6))
        End If

        If Znaczniki_Opis.InkSwitch7.Value = True And Znaczniki_Opis.K7_text.Text <> "" And Znaczniki_Opis.K7_text.Text <> "zespolu" Then
            SettingsExport.SettingsExporter.FontCache.Remove(Znaczniki_Opis.K7_text.Text)
            SettingsExport.SettingsExporter.FontCache.Add(Znaczniki_Opis.K7_text.Text, Znaczniki_Opis.Tablica_C_Opis(7) & "  " & Znaczniki_Opis.Tablica_M_Opis(7) & "  " & Znaczniki_Opis.Tablica_Y_Opis(7) & "  " & Znaczniki_Opis.Tablica_K_Opis(7))
        End If

        If Znaczniki_Opis.InkSwitch8.Value = True And Znaczniki_Opis.K8_text.Text <> "" And Znaczniki_Opis.K8_text.Text <> "zespolu" Then
            SettingsExport.SettingsExporter.FontCache.Remove(Znaczniki_Opis.K8_text.Text)
            SettingsExport.SettingsExporter.FontCache.Add(Znaczniki_Opis.K8_text.Text, Znaczniki_Opis.Tablica_C_Opis(8) & "  " & Znaczniki_Opis.Tablica_M_Opis(8) & "  " & Znaczniki_Opis.Tablica_Y_Opis(8) & "  " & Znaczniki_Opis.Tablica_K_Opis(8))
        End If

        ' If no placement is chosen, the side placement is turned on in the UI itself, so at least
        ' one routine is considered below.
        If Znaczniki_Opis.chb_OpisNaGorze.Checked = False And Znaczniki_Opis.chb_OpisNaBoku.Checked = False And Znaczniki_Opis.chb_OpisNaWPoziomej.Checked = False And Znaczniki_Opis.chb_OpisNaWPionowej.Checked = False Then
            Znaczniki_Opis.chb_OpisNaBoku.Checked = True
        End If
        ' This caps the size at MarginTop. For example, MarginTop 8 with MarginLeft 12 gives 8.
        If SettingsExport.SettingsExporter.MarginTop < SettingsExport.SettingsExporter.MarginLeft Then SettingsExport.SettingsExporter.MarginLeft = SettingsExport.SettingsExporter.MarginTop

        ' Several placements can run in one call. The top placement needs SheetOffsetY of at least
        ' 2, and the side placement has no space check.
        If Znaczniki_Opis.chb_OpisNaGorze.Checked = True And App.Geometry.ImpositionState.SheetOffsetY >= 2 Then DodajOpisNaGorze(SettingsExport.SettingsExporter.MarginLeft)
        If Znaczniki_Opis.chb_OpisNaBoku.Checked = True Then DodajOpisNaBoku(SettingsExport.SettingsExporter.MarginLeft)
        ' The horizontal and vertical placements run only when StripHeightLimit or XPosition is at
        ' least 2.0; otherwise they are silently skipped.
        If Znaczniki_Opis.chb_OpisNaWPoziomej.Checked = True And SettingsExport.SettingsExporter.StripHeightLimit >= 2.0 Then DodajOpisNaWycincePoziomej(SettingsExport.SettingsExporter.MarginLeft)
        If Znaczniki_Opis.chb_OpisNaWPionowej.Checked = True And SettingsExport.SettingsExporter.XPosition >= 2.0 Then DodajOpisNaWycincePionowej(SettingsExport.SettingsExporter.MarginLeft)

    End Sub
End Class
End Namespace
