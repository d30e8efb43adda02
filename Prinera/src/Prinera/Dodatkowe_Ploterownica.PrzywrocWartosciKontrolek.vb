' Loads the plotter settings from the xmlInterface XML document into the form's controls, and
' writes them back to that document when the user changes the related controls.
' PrzywrocWartosciKontrolek fills every control under the _isUpdating guard, and the Read* helpers
' parse the first element with each tag. The change handlers check the same flag, so values set
' from code are not written straight back to the XML. After a change, each handler refreshes the
' expandable panel titles and either redraws the preview or recalculates scaling.
Namespace Prinera
Partial Class Dodatkowe_Ploterownica
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Copies stored settings into the controls, then rebuilds the panel titles from the values it
    ''' has just set. It expects every tag it reads to exist; a missing tag makes the (0) index
    ''' fail.
    ''' </summary>
    Sub PrzywrocWartosciKontrolek()
        Dim wasUpdating As Boolean
        ' The old flag value is saved rather than cleared later, so a caller that had already set
        ' _isUpdating keeps it set. Handlers fired by the assignments below see True and do not
        ' write back to the XML or redraw.
        wasUpdating = _isUpdating : _isUpdating = True
        Try
        ' Only 0, 90, 180 and 270 select a button; any other stored angle leaves the rotation
        ' buttons as they were.
        If ReadInt("PLOTE_ROT_IN") = 0 Then rbIn0.Checked = True
        If ReadInt("PLOTE_ROT_IN") = 90 Then rbIn90.Checked = True
        If ReadInt("PLOTE_ROT_IN") = 180 Then rbIn180.Checked = True
        If ReadInt("PLOTE_ROT_IN") = 270 Then rbIn270.Checked = True

        If ReadInt("PLOTE_ROT_OUT") = 0 Then rbOut0.Checked = True
        If ReadInt("PLOTE_ROT_OUT") = 90 Then rbOut90.Checked = True
        If ReadInt("PLOTE_ROT_OUT") = 180 Then rbOut180.Checked = True
        If ReadInt("PLOTE_ROT_OUT") = 270 Then rbOut270.Checked = True

        sb_Procentowo.Value = ReadBool("PLOTE_SKALUJ_PROCENTOWO")
        sb_PropSzerokosc.Value = ReadBool("PLOTE_SKALUJ_PROP_X")
        sb_PropWysokosc.Value = ReadBool("PLOTE_SKALUJ_PROP_Y")

        ' Parsed inline, the same way ReadFloat parses: a comma is turned into a dot before an
        ' invariant-culture parse.
        nud_ProcentSzerokosc.Value = Single.Parse(xmlInterface.GetElementsByTagName("PLOTE_SKALUJ_PROCENT_X")(0).InnerText.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
        nud_ProcentWysokosc.Value = Single.Parse(xmlInterface.GetElementsByTagName("PLOTE_SKALUJ_PROCENT_Y")(0).InnerText.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)

        ' Stored values are multiplied by SettingsExporter.ScaleFactor before they are shown, so
        ' the XML and the controls may use different units.
        nud_SzerokoscWartosc.Value = ReadFloat("PLOTE_SKALUJ_MM_X") * SettingsExport.SettingsExporter.ScaleFactor
        nud_WysokoscWartosc.Value = ReadFloat("PLOTE_SKALUJ_MM_Y") * SettingsExport.SettingsExporter.ScaleFactor

        chb_RysujPoleOchronne.Checked = ReadBool("PLOTE_RYSUJ_POLE_OCHRONNE")

        ' Styles A to E each map to one check box. An unknown style checks none of them.
        If ReadString("PLOTE_MARKER_STYL") = "A" Then chbMarkerA.Checked = True
        If ReadString("PLOTE_MARKER_STYL") = "B" Then chbMarkerB.Checked = True
        If ReadString("PLOTE_MARKER_STYL") = "C" Then chbMarkerC.Checked = True
        If ReadString("PLOTE_MARKER_STYL") = "D" Then chbMarkerD.Checked = True
        If ReadString("PLOTE_MARKER_STYL") = "E" Then chbMarkerE.Checked = True

        nud_MarkerRozmiar.Value = ReadFloat("PLOTE_MARKER_ROZMIAR") * SettingsExport.SettingsExporter.ScaleFactor
        nud_MarkerGrubosc.Value = ReadFloat("PLOTE_MARKER_GRUBOSC") * SettingsExport.SettingsExporter.ScaleFactor

        sb_PosrednieKrotkie.Value = ReadBool("PLOTE_MARKER_KROTKIE")

        ' The stored numbers are not in button order: 0 selects all, 2 selects even and 1 selects
        ' odd.
        If ReadInt("PLOTE_KRAWEDZ_FORMA") = 0 Then rb_Wszystkie.Checked = True
        If ReadInt("PLOTE_KRAWEDZ_FORMA") = 2 Then rb_Parzyste.Checked = True
        If ReadInt("PLOTE_KRAWEDZ_FORMA") = 1 Then rb_Nieparzyste.Checked = True

        sb_Krawedz.Value = ReadBool("PLOTE_KRAWEDZ_AKTYWNA")
        nud_KrawedzSzerokosc.Value = ReadFloat("PLOTE_KRAWEDZ_ROZMIAR_PKT") * SettingsExport.SettingsExporter.ScaleFactor

        ' The button is passed along with the tag, and the returned colour is kept in MarkerKolor.
        MarkerKolor = UtworzKolorZNode(xmlInterface, "PLOTE_MARKER_KOLOR", btn_MarkerKolor)

        nud_LiczbaOsXGorna.Value = ReadInt("PLOTE_Max_X_Dl_Img_Gora")
        nud_LiczbaOsXDolna.Value = ReadInt("PLOTE_Max_X_Dl_Img_Dol")

        nud_MarginesCzolowy.Value = ReadFloat("PLOTE_MARGINES_CZOLOWY") * SettingsExport.SettingsExporter.ScaleFactor
        nud_MarginesTylny.Value = ReadFloat("PLOTE_MARGINES_TYLNY") * SettingsExport.SettingsExporter.ScaleFactor
        nud_MPDF_X.Value = ReadFloat("PLOTE_MPDF_X") * SettingsExport.SettingsExporter.ScaleFactor
        nud_MPDF_Y.Value = ReadFloat("PLOTE_MPDF_Y") * SettingsExport.SettingsExporter.ScaleFactor

        chb_Optymalizacja.Checked = ReadBool("PLOTE_OPTYMALIZACJA")
        ' The title is built by joining string-table pieces with the current input and output
        ' angles. For example, 90 and 180 become piece, "90", piece, "180", piece.
        ExPanelObroty.TitleText = StringTable.StringTable.LookupString(68454) & ReadInt("PLOTE_ROT_IN") & StringTable.StringTable.LookupString(68488) & ReadInt("PLOTE_ROT_OUT") & StringTable.StringTable.LookupString(68500)
        DodajOpisExPanelSkalowanie()

        ' For styles A and B only the matching label is enabled, and the intermediate-short switch
        ' stays usable. Styles C to E disable that switch.
        If ReadString("PLOTE_MARKER_STYL") = "A" Then
            lblMarkerA.Enabled = True
            lblMarkerB.Enabled = False
            lblMarkerC.Enabled = False
            lblMarkerD.Enabled = False
            lblMarkerE.Enabled = False
            sb_PosrednieKrotkie.Enabled = True
        End If

        If ReadString("PLOTE_MARKER_STYL") = "B" Then
            lblMarkerA.Enabled = False
            lblMarkerB.Enabled = True
            lblMarkerC.Enabled = False
            lblMarkerD.Enabled = False
            lblMarkerE.Enabled = False
            sb_PosrednieKrotkie.Enabled = True
        End If

        If ReadString("PLOTE_MARKER_STYL") = "C" Then
            lblMarkerA.Enabled = False
            lblMarkerB.Enabled = False
            lblMarkerC.Enabled = True
            lblMarkerD.Enabled = False
            lblMarkerE.Enabled = False
            sb_PosrednieKrotkie.Enabled = False
        End If

        If ReadString("PLOTE_MARKER_STYL") = "D" Then
            lblMarkerA.Enabled = False
            lblMarkerB.Enabled = False
            lblMarkerC.Enabled = False
            lblMarkerD.Enabled = True
            lblMarkerE.Enabled = False
            sb_PosrednieKrotkie.Enabled = False
        End If

        If ReadString("PLOTE_MARKER_STYL") = "E" Then
            lblMarkerA.Enabled = False
            lblMarkerB.Enabled = False
            lblMarkerC.Enabled = False
            lblMarkerD.Enabled = False
            lblMarkerE.Enabled = True
            sb_PosrednieKrotkie.Enabled = False
        End If

        ' These run last because they read the numeric controls filled above.
        DodajOpisExPanelMarker()
        DodajOpisExPanelMarginesy()

        Finally
            ' Finally restores the flag even when a parse or lookup throws. Otherwise the form
            ' would stay muted and ignore every later user change.
            _isUpdating = wasUpdating
        End Try
    End Sub
    ''' <summary>
    ''' Accepts both "12,5" and "12.5" and returns 12.5 for either, whatever the thread culture is.
    ''' </summary>
    Function ReadFloat(ByVal NodeName As String) As Single
        ReadFloat = Single.Parse(xmlInterface.GetElementsByTagName(NodeName)(0).InnerText.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
    End Function
    ''' <summary>
    ''' Relies on VB's implicit String-to-Integer conversion of InnerText, so text that is not
    ''' numeric throws.
    ''' </summary>
    Function ReadInt(ByVal NodeName As String) As Integer
        ReadInt = xmlInterface.GetElementsByTagName(NodeName)(0).InnerText
    End Function
    Function ReadString(ByVal NodeName As String) As String
        ReadString = xmlInterface.GetElementsByTagName(NodeName)(0).InnerText
    End Function
    ''' <summary>
    ''' Uses VB's implicit String-to-Boolean conversion, so "True" or "False" are expected, as
    ''' written by the handlers that assign a Boolean to InnerText.
    ''' </summary>
    Function ReadBool(ByVal NodeName As String) As Boolean
        ReadBool = xmlInterface.GetElementsByTagName(NodeName)(0).InnerText
    End Function
    ''' <summary>
    ''' Stores the page filter chosen by the three edge-form radio buttons, then redraws the
    ''' preview.
    ''' </summary>
    Private Sub OnPageFilterChanged(sender As Object, e As EventArgs)
        If _isUpdating = False Then
            ' Radio buttons raise CheckedChanged both on the button being unchecked and on the one
            ' being checked. Acting only for the checked sender writes and redraws once per user
            ' choice.
            If sender.Checked = True Then
                If rb_Wszystkie.Checked = True Then
                    xmlInterface.GetElementsByTagName("PLOTE_KRAWEDZ_FORMA")(0).InnerText = "Wszystkie"
                End If
                If rb_Parzyste.Checked = True Then
                    xmlInterface.GetElementsByTagName("PLOTE_KRAWEDZ_FORMA")(0).InnerText = "Parzyste"
                End If
                If rb_Nieparzyste.Checked = True Then
                    xmlInterface.GetElementsByTagName("PLOTE_KRAWEDZ_FORMA")(0).InnerText = "Nieparzyste"
                End If
                Narysuj_podglad()
                Exit Sub
            End If
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Saves the input rotation of the chosen button as its angle text, so ReadInt reads it back as
    ''' a number.
    ''' </summary>
    Private Sub OnInRotationChanged(sender As Object, e As EventArgs) Handles rbIn270.CheckedChanged, rbIn180.CheckedChanged, rbIn90.CheckedChanged, rbIn0.CheckedChanged

        If _isUpdating = False Then
            If sender.Checked = True Then
                If rbIn0.Checked = True Then xmlInterface.GetElementsByTagName("PLOTE_ROT_IN")(0).InnerText = "0"
                If rbIn90.Checked = True Then xmlInterface.GetElementsByTagName("PLOTE_ROT_IN")(0).InnerText = "90"
                If rbIn180.Checked = True Then xmlInterface.GetElementsByTagName("PLOTE_ROT_IN")(0).InnerText = "180"
                If rbIn270.Checked = True Then xmlInterface.GetElementsByTagName("PLOTE_ROT_IN")(0).InnerText = "270"
                ' The title is rebuilt from the XML, not from the buttons, so it shows what was
                ' just stored.
                ExPanelObroty.TitleText = StringTable.StringTable.LookupString(68454) & ReadInt("PLOTE_ROT_IN") & StringTable.StringTable.LookupString(68488) & ReadInt("PLOTE_ROT_OUT") & StringTable.StringTable.LookupString(68500)
                Narysuj_podglad()
                Exit Sub
            End If
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the input-rotation handler for the output rotation; the title still shows both
    ''' angles.
    ''' </summary>
    Private Sub OnOutRotationChanged(sender As Object, e As EventArgs) Handles rbOut270.CheckedChanged, rbOut180.CheckedChanged, rbOut90.CheckedChanged, rbOut0.CheckedChanged

        If _isUpdating = False Then
            If sender.Checked = True Then
                If rbOut0.Checked = True Then xmlInterface.GetElementsByTagName("PLOTE_ROT_OUT")(0).InnerText = "0"
                If rbOut90.Checked = True Then xmlInterface.GetElementsByTagName("PLOTE_ROT_OUT")(0).InnerText = "90"
                If rbOut180.Checked = True Then xmlInterface.GetElementsByTagName("PLOTE_ROT_OUT")(0).InnerText = "180"
                If rbOut270.Checked = True Then xmlInterface.GetElementsByTagName("PLOTE_ROT_OUT")(0).InnerText = "270"
                ExPanelObroty.TitleText = StringTable.StringTable.LookupString(68454) & ReadInt("PLOTE_ROT_IN") & StringTable.StringTable.LookupString(68488) & ReadInt("PLOTE_ROT_OUT") & StringTable.StringTable.LookupString(68500)
                Narysuj_podglad()
                Exit Sub
            End If
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Proportional width disables manual width entry. The proportional width and height switches
    ''' are kept mutually exclusive.
    ''' </summary>
    Private Sub OnProportionalWidthChanged(sender As Object, e As EventArgs) Handles sb_PropSzerokosc.ValueChanged
        If _isUpdating = False Then
            xmlInterface.GetElementsByTagName("PLOTE_SKALUJ_PROP_X")(0).InnerText = sb_PropSzerokosc.Value
            If sb_PropSzerokosc.Value = True Then
                nud_SzerokoscWartosc.Enabled = False
            Else
                nud_SzerokoscWartosc.Enabled = True
            End If
            ' With both on, height is switched off. For example, if height was proportional and
            ' the user turns on width, height becomes manual again and its field is enabled.
            If ReadBool("PLOTE_SKALUJ_PROP_X") = True AndAlso ReadBool("PLOTE_SKALUJ_PROP_Y") = True Then
                Dim wasUpdating As Boolean
                ' The guard keeps the height switch's ValueChanged handler from running again for
                ' this change made from code.
                wasUpdating = _isUpdating : _isUpdating = True
                sb_PropWysokosc.Value = False
                nud_WysokoscWartosc.Enabled = True
                xmlInterface.GetElementsByTagName("PLOTE_SKALUJ_PROP_Y")(0).InnerText = False
                _isUpdating = wasUpdating
            End If
            DodajOpisExPanelSkalowanie()

            Narysuj_podglad()
        End If
    End Sub
    ''' <summary>
    ''' Builds the scaling panel title from the controls' current values, rounded to one decimal, so
    ''' 12.34 is shown as 12.3.
    ''' </summary>
    Sub DodajOpisExPanelSkalowanie()
        ' Percentage mode takes priority and returns early, whatever the proportional switches
        ' say.
        If sb_Procentowo.Value = True Then
            ExPanelSkalowanie.TitleText = StringTable.StringTable.LookupString(68516) & Math.Round(nud_ProcentSzerokosc.Value, 1) & StringTable.StringTable.LookupString(68556) & Math.Round(nud_ProcentWysokosc.Value, 1) & StringTable.StringTable.LookupString(41560)
            Exit Sub
        End If
        ' Neither switch on shows both sizes in mm. Height proportional shows only the width, and
        ' width proportional shows only the height. No branch covers both on, so the title would
        ' then stay unchanged.
        If sb_PropSzerokosc.Value = False And sb_PropWysokosc.Value = False Then
            ExPanelSkalowanie.TitleText = StringTable.StringTable.LookupString(68516) & Math.Round(nud_SzerokoscWartosc.Value, 1) & StringTable.StringTable.LookupString(68568) & Math.Round(nud_WysokoscWartosc.Value, 1) & " mm"
        End If
        If sb_PropSzerokosc.Value = False And sb_PropWysokosc.Value = True Then
            ExPanelSkalowanie.TitleText = StringTable.StringTable.LookupString(68516) & Math.Round(nud_SzerokoscWartosc.Value, 1) & StringTable.StringTable.LookupString(68584)
        End If
        If sb_PropSzerokosc.Value = True And sb_PropWysokosc.Value = False Then
            ExPanelSkalowanie.TitleText = StringTable.StringTable.LookupString(68610) & Math.Round(nud_WysokoscWartosc.Value, 1) & " mm"
        End If
    End Sub
    ''' <summary>
    ''' Shows the marker style read from the XML next to the upper and lower counts from the
    ''' controls.
    ''' </summary>
    Sub DodajOpisExPanelMarker()
        ExPanelMarker.TitleText = StringTable.StringTable.LookupString(68666) & ReadString("PLOTE_MARKER_STYL") & StringTable.StringTable.LookupString(68686) & nud_LiczbaOsXGorna.Value & StringTable.StringTable.LookupString(43360) & nud_LiczbaOsXDolna.Value
    End Sub
    ''' <summary>
    ''' Joins the front, back, left-right, MPDF_X and MPDF_Y margins, each rounded to one decimal,
    ''' with the same separator piece.
    ''' </summary>
    Sub DodajOpisExPanelMarginesy()
        ExPanelMarginesy.TitleText = StringTable.StringTable.LookupString(68696) & Math.Round(nud_MarginesCzolowy.Value, 1) & StringTable.StringTable.LookupString(68686) & Math.Round(nud_MarginesTylny.Value, 1) & StringTable.StringTable.LookupString(68686) & Math.Round(nud_MarginesLewyPrawy.Value, 1) & StringTable.StringTable.LookupString(68686) & Math.Round(nud_MPDF_X.Value, 1) & StringTable.StringTable.LookupString(68686) & Math.Round(nud_MPDF_Y.Value, 1)
    End Sub
    ''' <summary>
    ''' Mirrors the width handler, with the mutual exclusion in the other direction.
    ''' </summary>
    Private Sub OnProportionalHeightChanged(sender As Object, e As EventArgs) Handles sb_PropWysokosc.ValueChanged
        If _isUpdating = False Then
            xmlInterface.GetElementsByTagName("PLOTE_SKALUJ_PROP_Y")(0).InnerText = sb_PropWysokosc.Value
            If sb_PropWysokosc.Value = True Then
                nud_WysokoscWartosc.Enabled = False
            Else
                nud_WysokoscWartosc.Enabled = True
            End If
            If ReadBool("PLOTE_SKALUJ_PROP_Y") = True AndAlso ReadBool("PLOTE_SKALUJ_PROP_X") = True Then
                Dim wasUpdating As Boolean
                wasUpdating = _isUpdating : _isUpdating = True
                sb_PropSzerokosc.Value = False
                nud_SzerokoscWartosc.Enabled = True
                xmlInterface.GetElementsByTagName("PLOTE_SKALUJ_PROP_X")(0).InnerText = False
                _isUpdating = wasUpdating
            End If
            ' Unlike the width handler, this ends by recalculating scaling with
            ' Oblicz_Skalowanie(True) instead of calling Narysuj_podglad directly.
            Oblicz_Skalowanie(True)
            DodajOpisExPanelSkalowanie()
        End If
    End Sub
End Class
End Namespace
