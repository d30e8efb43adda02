' Keeps this form's imposition preview in step with its numeric settings and works out the sheet
' layout from them. The value-changed handlers scale each control's value by UnitScale and write
' it, in the invariant culture, into the XML element named by the control's Tag. They then redraw
' through Narysuj_podglad, and one of them first tightens the marker and margin limits.
' Oblicz_podglad reads the settings back under the same keys and fills shared fields for element,
' grid, marker-step and sheet sizes, plus two display strings. While _isUpdating is True, every
' handler here returns at once, so changes made by code are not written back to the XML.
Namespace Prinera
Partial Class Dodatkowe_Ploterownica
    Inherits DevComponents.DotNetBar.Office2007Form

#If False Then ' repeats the declarations in Dodatkowe_Ploterownica.vb
    Private _markerOffsetY As Single
    Private _gridWidth As Single
    Private _gridHeight As Single
    Private _columnMarkerStep As Single
    Private _gridHeightRounded As Single
#End If
    Private _outerHeight As Single

    ''' <summary>
    ''' Handles settings that bound the other marker and margin controls, so the limits are computed
    ''' from the value just written.
    ''' </summary>
    Private Sub OnSettingValueChanged(sender As Object, e As System.EventArgs)
        If _isUpdating = True Then Exit Sub
        xmlInterface.GetElementsByTagName(sender.Tag.ToString)(0).InnerText = Convert.ToString(sender.Value * SettingsExport.SettingsExporter.UnitScale, Globalization.CultureInfo.InvariantCulture)

        ' Saves the caller's flag so it is restored rather than forced to False, and sets it so
        ' that limit changes below cannot re-enter these handlers.
        Dim FlagaTemp As Boolean = _isUpdating
        _isUpdating = True

        ' Marker thickness may not exceed marker size. Limits are in display units, which are
        ' stored value times ScaleFactor, while the XML holds control value times UnitScale.
        nud_MarkerGrubosc.Maximum = ReadFloat("MarkerRozmiar") * SettingsExport.SettingsExporter.ScaleFactor
        If ReadString("ImpozycjaNaplyw") = "Tryb wielouzytkowy" Then
            ' In multi-use mode each margin must be at least half the marker thickness, so a
            ' thickness of 4 gives a minimum of 2 times ScaleFactor. Other modes allow zero.
            nud_MarginesCzolowy.Minimum = (ReadFloat("MarkerGrubosc") / 2) * SettingsExport.SettingsExporter.ScaleFactor
            nud_MarginesLewyPrawy.Minimum = (ReadFloat("MarkerGrubosc") / 2) * SettingsExport.SettingsExporter.ScaleFactor
            nud_MarginesTylny.Minimum = (ReadFloat("MarkerGrubosc") / 2) * SettingsExport.SettingsExporter.ScaleFactor
        Else
            nud_MarginesCzolowy.Minimum = 0
            nud_MarginesLewyPrawy.Minimum = 0
            nud_MarginesTylny.Minimum = 0
        End If
        ' Re-writes these five values from the controls, because moving the limits above may have
        ' changed a control's value while events were suppressed.
        xmlInterface.GetElementsByTagName("MarkerRozmiar")(0).InnerText = (Convert.ToSingle(nud_MarkerRozmiar.Value) * SettingsExport.SettingsExporter.UnitScale).ToString(Globalization.CultureInfo.InvariantCulture)
        xmlInterface.GetElementsByTagName("MarkerGrubosc")(0).InnerText = (Convert.ToSingle(nud_MarkerGrubosc.Value) * SettingsExport.SettingsExporter.UnitScale).ToString(Globalization.CultureInfo.InvariantCulture)

        xmlInterface.GetElementsByTagName("MarginesCzolowy")(0).InnerText = (Convert.ToSingle(nud_MarginesCzolowy.Value) * SettingsExport.SettingsExporter.UnitScale).ToString(Globalization.CultureInfo.InvariantCulture)
        xmlInterface.GetElementsByTagName("MarginesLewyPrawy")(0).InnerText = (Convert.ToSingle(nud_MarginesLewyPrawy.Value) * SettingsExport.SettingsExporter.UnitScale).ToString(Globalization.CultureInfo.InvariantCulture)
        xmlInterface.GetElementsByTagName("MarginesTylny")(0).InnerText = (Convert.ToSingle(nud_MarginesTylny.Value) * SettingsExport.SettingsExporter.UnitScale).ToString(Globalization.CultureInfo.InvariantCulture)

        _isUpdating = FlagaTemp
        Narysuj_podglad()
    End Sub

    ''' <summary>
    ''' Marker-size handler: stores the value, refreshes the marker panel description, then redraws.
    ''' </summary>
    Private Sub nud_MarkerRozmiar_ValueChanged(sender As Object, e As System.EventArgs)
        If _isUpdating = True Then Exit Sub
        xmlInterface.GetElementsByTagName(sender.Tag.ToString)(0).InnerText = Convert.ToString(sender.Value * SettingsExport.SettingsExporter.UnitScale, Globalization.CultureInfo.InvariantCulture)
        DodajOpisExPanelMarker()
        Narysuj_podglad()

    End Sub

    ''' <summary>
    ''' Margin handler with the same pattern, refreshing the margin panel description instead.
    ''' </summary>
    Private Sub OnMarginSettingChanged(sender As Object, e As System.EventArgs)
        If _isUpdating = True Then Exit Sub
        xmlInterface.GetElementsByTagName(sender.Tag.ToString)(0).InnerText = Convert.ToString(sender.Value * SettingsExport.SettingsExporter.UnitScale, Globalization.CultureInfo.InvariantCulture)
        DodajOpisExPanelMarginesy()
        Narysuj_podglad()
    End Sub

    ''' <summary>
    ''' Computes the layout into form fields and returns nothing. The wait cursor set here is not
    ''' reset in this method.
    ''' </summary>
    Sub Oblicz_podglad()
        Me.Cursor = Cursors.WaitCursor
        ' CInt rounds halves to even, so 6.5 gives 6 and 7.5 gives 8. _marginOffset keeps the
        ' unrounded size, and it becomes 0 in multi-use mode.
        _markerSizeRounded = CInt(ReadFloat("MarkerRozmiar"))
        _marginOffset = ReadFloat("MarkerRozmiar")
        If ReadString("ImpozycjaNaplyw") = "Tryb wielouzytkowy" Then _marginOffset = 0
        ' Rotations of 90 or 270 swap width and height. Any other angle leaves the fields as they
        ' were.
        If ReadInt("ImpozycjaObrot") = 0 Or ReadInt("ImpozycjaObrot") = 180 Then
            _elementWidth = CInt(ReadFloat("ImpozycjaNaplywwidth"))
            _elementHeight = CInt(ReadFloat("ImpozycjaNaplywheight"))
        End If
        If ReadInt("ImpozycjaObrot") = 90 Or ReadInt("ImpozycjaObrot") = 270 Then
            _elementWidth = CInt(ReadFloat("ImpozycjaNaplywheight"))
            _elementHeight = CInt(ReadFloat("ImpozycjaNaplywwidth"))
        End If

        ' Starting offsets are margin plus element plus the inter-marker gap on both sides. X is
        ' recomputed below for three of the modes.
        _markerOffsetX = ReadFloat("MarginesCzolowy") _
            + ReadFloat("MarginesMiedzyMarkerem") _
            + _elementWidth _
            + ReadFloat("MarginesMiedzyMarkerem")
        _markerOffsetY = ReadFloat("MarginesLewyPrawy") _
            + ReadFloat("MarginesMiedzyMarkerem") _
            + _elementHeight _
            + ReadFloat("MarginesMiedzyMarkerem")
        ' These mode checks run in sequence, so the next block overwrites this one for brzeg do
        ' brzegu. In effect, only the two licowany modes add the rounded marker size to the grid.
        If ReadString("ImpozycjaNaplyw") = "Tryb licowany" Or ReadString("ImpozycjaNaplyw") = "Tryb licowany z miedzylicowiem" Or ReadString("ImpozycjaNaplyw") = "Tryb brzeg do brzegu" Then
            'powiekszenie emulsji z markerami
            _gridWidth = _elementWidth + (ReadFloat("MarginesMiedzyMarkerem") * 2) + _markerSizeRounded
            _gridHeight = _elementHeight + (ReadFloat("MarginesMiedzyMarkerem") * 2) + _markerSizeRounded
        End If
        If ReadString("ImpozycjaNaplyw") = "Tryb brzeg do brzegu" Then
            'powiekszenie emulsji z markerami
            _gridWidth = _elementWidth + (ReadFloat("MarginesMiedzyMarkerem") * 2)
            _gridHeight = _elementHeight + (ReadFloat("MarginesMiedzyMarkerem") * 2)
        End If
        If ReadString("ImpozycjaNaplyw") = "Tryb wielouzytkowy" Then
            'powiekszenie emulsji z markerami
            _gridWidth = _elementWidth + (ReadFloat("MarginesMiedzyMarkerem") * 2)
            _gridHeight = _elementHeight + (ReadFloat("MarginesMiedzyMarkerem") * 2)
        End If

        ' The column step is the grid width divided by the number of gaps between columns.
        _columnMarkerStep = _gridWidth / (ReadInt("ImpozycjaNaplywkolumny") - 1)
        _gridHeightRounded = _gridHeight



        'Gorny wiersz 
        _columnMarkerStep = Math.Ceiling(_columnMarkerStep)
        ' Rounding up makes both values whole, so a grid of 100 with 4 columns gives 33.33, which
        ' becomes 34.
        _gridHeightRounded = Math.Ceiling(_gridHeightRounded)


        ' Stretches the element so the columns land exactly on the rounded step. Example with
        ' element 90, gap 2, marker 6 and 4 columns: grid 100, step 34, X = front + 102 + 6,
        ' element = 102 + 6 - 12 - 4 = 92, and the grid recomputed below is 92 + 4 + 6 = 102,
        ' which is 3 × 34. Licowany z miedzylicowiem is not in this list, so its width keeps its
        ' earlier value.
        If ReadString("ImpozycjaNaplyw") = "Tryb licowany" Or ReadString("ImpozycjaNaplyw") = "Tryb brzeg do brzegu" Then
            'powiekszenie emulsji z markerami
            _markerOffsetX = ReadFloat("MarginesCzolowy") _
                + ((_columnMarkerStep * (ReadInt("ImpozycjaNaplywkolumny") - 1)) _
                   + _marginOffset)
            _elementWidth = CInt(_markerOffsetX - _marginOffset - _marginOffset - ReadFloat("MarginesCzolowy") - ReadFloat("MarginesMiedzyMarkerem") - ReadFloat("MarginesMiedzyMarkerem"))
        End If
        ' For brzeg do brzegu this replaces the result above: it adds the raw marker size and
        ' subtracts the margin offset only once.
        If ReadString("ImpozycjaNaplyw") = "Tryb brzeg do brzegu" Then
            _markerOffsetX = ReadFloat("MarginesCzolowy") + ReadFloat("MarkerRozmiar") + _columnMarkerStep * (ReadInt("ImpozycjaNaplywkolumny") - 1)
            _elementWidth = CInt(_markerOffsetX - _marginOffset - ReadFloat("MarginesCzolowy") - ReadFloat("MarginesMiedzyMarkerem") - ReadFloat("MarginesMiedzyMarkerem"))
        End If
        ' _marginOffset is 0 here, so the element becomes step × (columns − 1) minus both gaps,
        ' and the grid below equals step × (columns − 1).
        If ReadString("ImpozycjaNaplyw") = "Tryb wielouzytkowy" Then
            _markerOffsetX = ReadFloat("MarginesCzolowy") + _columnMarkerStep * (ReadInt("ImpozycjaNaplywkolumny") - 1)
            _elementWidth = CInt(_markerOffsetX - _marginOffset - ReadFloat("MarginesCzolowy") - ReadFloat("MarginesMiedzyMarkerem") - ReadFloat("MarginesMiedzyMarkerem"))
        End If

        ' Only the grid width is recomputed from the stretched element, by the same per-mode
        ' rules. The height keeps its earlier value.
        If ReadString("ImpozycjaNaplyw") = "Tryb licowany" Or ReadString("ImpozycjaNaplyw") = "Tryb licowany z miedzylicowiem" Or ReadString("ImpozycjaNaplyw") = "Tryb brzeg do brzegu" Then
            'powiekszenie emulsji z markerami
            _gridWidth = _elementWidth + (ReadFloat("MarginesMiedzyMarkerem") * 2) + _markerSizeRounded
        End If
        If ReadString("ImpozycjaNaplyw") = "Tryb brzeg do brzegu" Then
            'powiekszenie emulsji z markerami
            _gridWidth = _elementWidth + (ReadFloat("MarginesMiedzyMarkerem") * 2)
        End If
        If ReadString("ImpozycjaNaplyw") = "Tryb wielouzytkowy" Then
            'powiekszenie emulsji z markerami
            _gridWidth = _elementWidth + (ReadFloat("MarginesMiedzyMarkerem") * 2)
        End If
        ' The row step divides this recomputed width, not the height, by the row gaps and is not
        ' rounded.
        _rowMarkerStep = _gridWidth / (ReadInt("ImpozycjaNaplywwiersze") - 1)
        ' The sheet runs front margin, gap, marker offset, element, gap, marker offset, back
        ' margin. The height uses the left/right margin on both sides.
        _sheetWidth = ReadFloat("MarginesCzolowy") + ReadFloat("MarginesMiedzyMarkerem") + _marginOffset + _elementWidth + ReadFloat("MarginesMiedzyMarkerem") + _marginOffset + ReadFloat("MarginesTylny")
        _printPaperHeight = ReadFloat("MarginesLewyPrawy") + _marginOffset + ReadFloat("MarginesMiedzyMarkerem") + _elementHeight + ReadFloat("MarginesMiedzyMarkerem") + _marginOffset + ReadFloat("MarginesLewyPrawy")

        ' The inner sizes remove only the outer margins and keep the markers and gaps.
        _innerWidth = _sheetWidth - ReadFloat("MarginesTylny") - ReadFloat("MarginesCzolowy")
        _innerHeight = _printPaperHeight - ReadFloat("MarginesLewyPrawy") - ReadFloat("MarginesLewyPrawy")

        ' Shows the row step, then the column step, as absolute values in display units rounded to
        ' one decimal.
        _markerStepText = Math.Round((Math.Abs(_rowMarkerStep) * SettingsExport.SettingsExporter.ScaleFactor), 1) & " x " & Math.Round((Math.Abs(_columnMarkerStep) * SettingsExport.SettingsExporter.ScaleFactor), 1)

        ' With at most one upper marker, only the column spacing is shown. The grid height appears
        ' only when the count is positive and is a dash otherwise.
        If nud_LiczbaOsXGorna.Value <= 1 Then _markerStepText = "Odstęp markerów " & Math.Round((Math.Abs(_columnMarkerStep) * SettingsExport.SettingsExporter.ScaleFactor), 1)
        If nud_LiczbaOsXGorna.Value > 0 Then
            _gridHeightText = Math.Round((Math.Abs(_gridHeightRounded) * SettingsExport.SettingsExporter.ScaleFactor), 1)
        Else
            _gridHeightText = "-"
        End If


    End Sub
End Class
End Namespace
