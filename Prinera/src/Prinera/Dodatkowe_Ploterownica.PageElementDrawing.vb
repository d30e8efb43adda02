' Builds the plotter page content and keeps this form's settings in sync with its interface XML.
' DodajStrone and DodajElementyUproszczone place one element from the same settings values, but
' _isInitialized decides their output: when it is True, DodajStrone adds the imported PDF page;
' when it is False, DodajElementyUproszczone adds coloured rectangles for the element, its bleeds
' and its creases. Rysuj_Siatke_mm draws a grid and uses the shared
' App.Geometry.ImpositionState.OutputPageCount as its loop counter. The event handlers share the
' _isUpdating flag: while it is set, control changes write nothing to the XML and the colour
' picker does nothing.
Imports System.Text
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports System.Xml
Imports O2S.Components.PDFRender4NET
Imports Infralution.Licensing
Imports System.Drawing.Printing
Imports Prinera.MOD_Ploterownica
Imports DevComponents.DotNetBar


Namespace Prinera
Partial Public Class Dodatkowe_Ploterownica
    Inherits Office2007Form


    ''' <summary>
    ''' Places page NumerStrony of file Plik at the element origin, shifted so the rotated page
    ''' still covers the element box. The origin is the sum of two settings values plus
    ''' _marginOffset on each axis. Only the angles 0, 90, 180 and 270 set an offset. Any other
    ''' angle leaves both offsets at their default of 0.
    ''' </summary>
    Public Sub DodajStrone(ByVal MyPage As Page, ByVal Plik As String, ByVal NumerStrony As Integer)

        _originX = ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668))
        _originY = ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728))

        Dim offsetX As Single, offsetY As Single
        If ReadInt(StringTable.StringTable.LookupString(67834)) = 0 Then
            offsetX = 0.0F
            offsetY = 0.0F
        End If
        ' Y is later computed as _originY - offsetY, so a negative offsetY moves the page down.
        ' Example: origin (10, 20), width 100, height 50 at 180 gives (110, 70); at 90 it gives
        ' (110, 20); at 270 it gives (10, 70).
        If ReadInt(StringTable.StringTable.LookupString(67834)) = 180 Then
            offsetX = Me._elementWidth
            offsetY = -Me._elementHeight
        End If
        If ReadInt(StringTable.StringTable.LookupString(67834)) = 90 Then
            offsetX = Me._elementWidth
            offsetY = 0.0F
        End If
        If ReadInt(StringTable.StringTable.LookupString(67834)) = 270 Then
            offsetX = 0.0F
            offsetY = -Me._elementHeight
        End If

        ' The width and height come from their own settings keys, not from _elementWidth and
        ' _elementHeight.
        Dim newImportedPageArea1 As New Merger.ImportedPageArea(Plik, NumerStrony, _originX + offsetX, (_originY - offsetY), 1.0F)
        newImportedPageArea1.Width = ReadFloat(StringTable.StringTable.LookupString(67352))
        newImportedPageArea1.Height = ReadFloat(StringTable.StringTable.LookupString(67310))
        ' The page area is added only when _isInitialized is True. The simplified rectangles are
        ' drawn only when it is False, so one call of each never puts both on the same page.
        If _isInitialized = True Then
            MyPage.Elements.Add(newImportedPageArea1)
        End If
        ' The angle is set after the Add call, from the same setting that chose the offsets above.
        newImportedPageArea1.Angle = ReadInt(StringTable.StringTable.LookupString(67834))
    End Sub

    ''' <summary>
    ''' Draws a preview of the element without the PDF content. Along X the strips run as: crease
    ''' from 0, margin, bleed, element, bleed, margin, right crease. The Y axis has the same order.
    ''' Example: crease 5, margin 2, bleed 3 puts the element at X = 10, the right bleed at 10 +
    ''' width, and the right crease at 10 + width + 3 + 2.
    ''' </summary>
    Public Sub DodajElementyUproszczone(ByVal MyPage As Page)
        ' Both angle branches compute the same origin and rectangle, so the unrotated width and
        ' height are used even at 90 and 270. For any other angle, _originX and _originY keep
        ' their previous values and no element rectangle is added.
        If ReadInt(StringTable.StringTable.LookupString(67834)) = 0 Or ReadInt(StringTable.StringTable.LookupString(67834)) = 180 Then
            _originX = ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668))
            _originY = ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728))
            If _isInitialized = False Then
                MyPage.Elements.Add(New Rectangle(_originX, _originY, Me._elementWidth, Me._elementHeight, 0.0F, RgbColor.Silver))
            End If
        End If
        If ReadInt(StringTable.StringTable.LookupString(67834)) = 90 Or ReadInt(StringTable.StringTable.LookupString(67834)) = 270 Then
            _originX = ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668))
            _originY = ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728))
            If _isInitialized = False Then
                MyPage.Elements.Add(New Rectangle(_originX, _originY, Me._elementWidth, Me._elementHeight, 0.0F, RgbColor.Silver))
            End If
        End If

        ' Each strip is added only when its width or height setting is greater than 0, so zero or
        ' negative values draw nothing.
        If _isInitialized = False And ReadFloat(StringTable.StringTable.LookupString(65434)) > 0 Then
            MyPage.Elements.Add(New Rectangle(0.0F, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)), ReadFloat(StringTable.StringTable.LookupString(65434)), Me._elementHeight, 0.0F, RgbColor.LightSkyBlue))
        End If 'Left Crease Line
        If _isInitialized = False And ReadFloat(StringTable.StringTable.LookupString(65668)) > 0 Then
            MyPage.Elements.Add(New Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)), ReadFloat(StringTable.StringTable.LookupString(65668)), Me._elementHeight, 0.0F, RgbColor.Gold))
        End If 'Left Bleed Line
        If _isInitialized = False And ReadFloat(StringTable.StringTable.LookupString(65668)) > 0 Then
            MyPage.Elements.Add(New Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)) + Me._elementWidth, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)), ReadFloat(StringTable.StringTable.LookupString(65668)), Me._elementHeight, 0.0F, RgbColor.Gold))
        End If 'Right Bleed Line
        ' The right crease takes its width from its own key (65512), but its position is built
        ' from the same keys as the left side.
        If _isInitialized = False And ReadFloat(StringTable.StringTable.LookupString(65512)) > 0 Then
            MyPage.Elements.Add(New Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)) + Me._elementWidth + ReadFloat(StringTable.StringTable.LookupString(65668)) + _marginOffset, ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)), ReadFloat(StringTable.StringTable.LookupString(65512)), Me._elementHeight, 0.0F, RgbColor.SteelBlue))
        End If 'Right Crease Line
        If _isInitialized = False And ReadFloat(StringTable.StringTable.LookupString(65586)) > 0 Then
            MyPage.Elements.Add(New Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)), 0.0F, Me._elementWidth, ReadFloat(StringTable.StringTable.LookupString(65586)), 0.0F, RgbColor.DeepSkyBlue))
        End If 'Top Crease Line
        If _isInitialized = False And ReadFloat(StringTable.StringTable.LookupString(65728)) > 0 Then
            MyPage.Elements.Add(New Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)), ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset, Me._elementWidth, ReadFloat(StringTable.StringTable.LookupString(65728)), 0.0F, RgbColor.Orange))
        End If 'Top Bleed Line
        If _isInitialized = False And ReadFloat(StringTable.StringTable.LookupString(65728)) > 0 Then
            MyPage.Elements.Add(New Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)), ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + Me._elementHeight, Me._elementWidth, ReadFloat(StringTable.StringTable.LookupString(65728)), 0.0F, RgbColor.Orange))
        End If 'Bottom Bleed Line
        ' The bottom crease takes its height from the top crease key, so the top and bottom
        ' creases always have the same height.
        If _isInitialized = False And ReadFloat(StringTable.StringTable.LookupString(65586)) > 0 Then
            MyPage.Elements.Add(New Rectangle(ReadFloat(StringTable.StringTable.LookupString(65434)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65668)), ReadFloat(StringTable.StringTable.LookupString(65586)) + _marginOffset + ReadFloat(StringTable.StringTable.LookupString(65728)) + Me._elementHeight + ReadFloat(StringTable.StringTable.LookupString(65728)) + _marginOffset, Me._elementWidth, ReadFloat(StringTable.StringTable.LookupString(65586)), 0.0F, RgbColor.DeepSkyBlue))
        End If 'Bottom Crease Line
    End Sub

    ''' <summary>
    ''' H_strony and V_strony are in grid units and are scaled by UnitScale. Lines are drawn at
    ''' every unit with width 0.1. Every 5th unit gets another line with width 0.3, and every 10th
    ''' unit another with width 0.6. Example: H_strony = 12 gives thin lines at 0 to 12, medium
    ''' lines at 0, 5 and 10, and thick lines at 0 and 10. The loop counter is the shared
    ''' App.Geometry.ImpositionState.OutputPageCount, so after the call it holds the first value
    ''' past the last vertical loop's limit.
    ''' </summary>
    Public Sub Rysuj_Siatke_mm(ByVal MyPage As Page, ByVal H_strony As Single, ByVal V_strony As Single)
        Dim kolor As New CmykColor(0.0F, 0.0F, 0.0F, 0.3F)
        For App.Geometry.ImpositionState.OutputPageCount = 0 To H_strony
            MyPage.Elements.Add(New Line(App.Geometry.ImpositionState.OutputPageCount * SettingsExport.SettingsExporter.UnitScale, 0 * SettingsExport.SettingsExporter.UnitScale, App.Geometry.ImpositionState.OutputPageCount * SettingsExport.SettingsExporter.UnitScale, V_strony * SettingsExport.SettingsExporter.UnitScale, 0.1, kolor))
        Next

        For App.Geometry.ImpositionState.OutputPageCount = 0 To H_strony Step 5
            MyPage.Elements.Add(New Line(App.Geometry.ImpositionState.OutputPageCount * SettingsExport.SettingsExporter.UnitScale, 0 * SettingsExport.SettingsExporter.UnitScale, App.Geometry.ImpositionState.OutputPageCount * SettingsExport.SettingsExporter.UnitScale, V_strony * SettingsExport.SettingsExporter.UnitScale, 0.3, kolor))
        Next
        For App.Geometry.ImpositionState.OutputPageCount = 0 To H_strony Step 10
            MyPage.Elements.Add(New Line(App.Geometry.ImpositionState.OutputPageCount * SettingsExport.SettingsExporter.UnitScale, 0 * SettingsExport.SettingsExporter.UnitScale, App.Geometry.ImpositionState.OutputPageCount * SettingsExport.SettingsExporter.UnitScale, V_strony * SettingsExport.SettingsExporter.UnitScale, 0.6, kolor))
        Next

        ' The horizontal lines repeat the same three passes over V_strony, and each line spans the
        ' full width H_strony.
        For App.Geometry.ImpositionState.OutputPageCount = 0 To V_strony + 0
            MyPage.Elements.Add(New Line(0 * SettingsExport.SettingsExporter.UnitScale, App.Geometry.ImpositionState.OutputPageCount * SettingsExport.SettingsExporter.UnitScale, H_strony * SettingsExport.SettingsExporter.UnitScale, App.Geometry.ImpositionState.OutputPageCount * SettingsExport.SettingsExporter.UnitScale, 0.1, kolor))
        Next
        For App.Geometry.ImpositionState.OutputPageCount = 0 To V_strony + 0 Step 5
            MyPage.Elements.Add(New Line(0 * SettingsExport.SettingsExporter.UnitScale, App.Geometry.ImpositionState.OutputPageCount * SettingsExport.SettingsExporter.UnitScale, H_strony * SettingsExport.SettingsExporter.UnitScale, App.Geometry.ImpositionState.OutputPageCount * SettingsExport.SettingsExporter.UnitScale, 0.3, kolor))
        Next
        For App.Geometry.ImpositionState.OutputPageCount = 0 To V_strony + 0 Step 10
            MyPage.Elements.Add(New Line(0 * SettingsExport.SettingsExporter.UnitScale, App.Geometry.ImpositionState.OutputPageCount * SettingsExport.SettingsExporter.UnitScale, H_strony * SettingsExport.SettingsExporter.UnitScale, App.Geometry.ImpositionState.OutputPageCount * SettingsExport.SettingsExporter.UnitScale, 0.6, kolor))
        Next
    End Sub
    ''' <summary>
    ''' One late-bound handler for many controls. CallByName reads two properties of the sender by
    ''' name. The first gives the tag of the XML element to update, and the second gives the new
    ''' text. An element with that tag must exist in xmlInterface, because index 0 of an empty node
    ''' list gives Nothing and the InnerText assignment then fails.
    ''' </summary>
    Private Sub SyncXmlNodeText(ByVal sender As Object, ByVal e As EventArgs)
        ' While _isUpdating is True nothing is written to the XML.
        If _isUpdating = True Then Exit Sub
        Me.xmlInterface.GetElementsByTagName(CallByName(sender, StringTable.StringTable.LookupString(44474), CallType.Get).ToString)(0).InnerText = CallByName(sender, StringTable.StringTable.LookupString(46454), CallType.Get)
        ' Runs on every synced change, so the enabled state of the edge width control always
        ' follows sb_Krawedz after any edit.
        nud_KrawedzSzerokosc.Enabled = Me.sb_Krawedz.Value
        Narysuj_podglad()
    End Sub
    ''' <summary>
    ''' Setting a NumericUpDown Minimum above its current Value raises the Value, which fires
    ''' ValueChanged. The guard keeps those changes out of the XML.
    ''' </summary>
    Private Sub UpdateLayoutControls(ByVal sender As Object, ByVal e As EventArgs)
        ' Saved and restored, so the guard is not left set once the controls are updated.
        Dim previousUpdating As Boolean = _isUpdating
        _isUpdating = True
        ' The marker count panel is enabled only when the mode setting equals one of these four
        ' strings.
        If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(2992) Or ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(56930) Or
               ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(6182) Or ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(67760) Then
            Me.tlp_LiczbaMarkerow.Enabled = True
        Else
            Me.tlp_LiczbaMarkerow.Enabled = False
        End If

        ' In this one mode, all three margins must be at least half of another setting, rounded
        ' up. Example: 5 gives a minimum of 3. In every other mode the minimum returns to 0, and
        ' lowering a minimum does not change the current values.
        If ReadString(StringTable.StringTable.LookupString(67694)) = StringTable.StringTable.LookupString(56930) Then
            Me.nud_MarginesCzolowy.Minimum = Math.Ceiling(ReadFloat(StringTable.StringTable.LookupString(64414)) / 2.0F)
            Me.nud_MarginesLewyPrawy.Minimum = Math.Ceiling(ReadFloat(StringTable.StringTable.LookupString(64414)) / 2.0F)
            Me.nud_MarginesTylny.Minimum = Math.Ceiling(ReadFloat(StringTable.StringTable.LookupString(64414)) / 2.0F)
        Else
            Me.nud_MarginesCzolowy.Minimum = 0
            Me.nud_MarginesLewyPrawy.Minimum = 0
            Me.nud_MarginesTylny.Minimum = 0
        End If
        _isUpdating = previousUpdating
        ' The preview is redrawn after the guard is restored.
        Narysuj_podglad()
    End Sub


    ''' <summary>
    ''' Writes the first element with the given tag, markup included, to a file under BasePath. The
    ''' file gets a UTF-8 declaration first, and the Using block closes the file.
    ''' </summary>
    Private Sub SaveInterfaceXml(ByVal sender As Object, ByVal e As EventArgs)
        Using xmlWriter As New XmlTextWriter(SettingsExport.SettingsExporter.BasePath & StringTable.StringTable.LookupString(67894), Encoding.UTF8)
            xmlWriter.Formatting = Formatting.Indented
            xmlWriter.WriteStartDocument()
            ' WriteRaw passes the text through unchanged, so Formatting.Indented does not
            ' re-indent this content.
            xmlWriter.WriteRaw(Me.xmlInterface.GetElementsByTagName(StringTable.StringTable.LookupString(67978))(0).OuterXml)
        End Using
    End Sub

    ''' <summary>
    ''' Respects the same _isUpdating guard as the XML sync. The colour comes from DefiniujKolor,
    ''' which receives a string key and the button itself, and the preview is redrawn with the new
    ''' MarkerKolor.
    ''' </summary>
    Private Sub PickMarkerColor(ByVal sender As Object, ByVal e As EventArgs) Handles btn_MarkerKolor.Click
        If _isUpdating = True Then Exit Sub
        MarkerKolor = DefiniujKolor(StringTable.StringTable.LookupString(68180), Me.btn_MarkerKolor)
        Narysuj_podglad()
    End Sub

End Class
End Namespace
