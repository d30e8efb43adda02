' Handles a change of plotter marker choice on the form, or any other checked control routed here.
' It stores the chosen marker's label text in the XML settings document, then reshapes the marker
' and margin controls to suit that marker. Limits are set on the numeric controls with _isUpdating
' raised, and their values are written back to the XML. The panel descriptions and preview are
' then rebuilt from the updated settings.
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFRender4NET
Imports Infralution.Licensing.Forms
Imports DevComponents.DotNetBar
Imports System.Globalization

Namespace Prinera
Partial Public Class Dodatkowe_Ploterownica
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' The sender is late-bound: it must expose Checked and name at run time. Each branch after the
    ''' first assignment reads Marker_Numer back through ReadString rather than using the sender, so
    ''' the layout always follows what is stored.
    ''' </summary>
    Private Sub UpdatePlotterSettings(sender As Object, e As EventArgs)
        ' This skips work while a programmatic update is running. It also skips the unchecked side
        ' of a toggle, so a switch between two options acts only once.
        If Me._isUpdating = False AndAlso sender.Checked = True Then
            ' Each block matches the sender by control name and copies that label's text into
            ' Marker_Numer. A sender matching no label leaves the stored marker unchanged, but the
            ' rest still runs.
            If sender.name = lblMarkerA.Name Then
                Me.xmlInterface.GetElementsByTagName("Marker_Numer")(0).InnerText = lblMarkerA.Text
            End If

            If sender.name = lblMarkerB.Name Then
                Me.xmlInterface.GetElementsByTagName("Marker_Numer")(0).InnerText = lblMarkerB.Text
            End If

            If sender.name = lblMarkerC.Name Then
                Me.xmlInterface.GetElementsByTagName("Marker_Numer")(0).InnerText = lblMarkerC.Text
            End If

            If sender.name = lblMarkerD.Name Then
                Me.xmlInterface.GetElementsByTagName("Marker_Numer")(0).InnerText = lblMarkerD.Text
            End If

            If sender.name = lblMarkerE.Name Then
                Me.xmlInterface.GetElementsByTagName("Marker_Numer")(0).InnerText = lblMarkerE.Text
            End If

            ' The marker-count panel stays usable for markers A, B, C and E; only D disables it.
            If ReadString("Marker_Numer") = lblMarkerA.Text Or ReadString("Marker_Numer") = lblMarkerB.Text Or ReadString("Marker_Numer") = lblMarkerC.Text Or ReadString("Marker_Numer") = lblMarkerE.Text Then
                tlp_LiczbaMarkerow.Enabled = True
            Else
                tlp_LiczbaMarkerow.Enabled = False
            End If

            If ReadString("Marker_Numer") = lblMarkerB.Text Or ReadString("Marker_Numer") = lblMarkerA.Text Then
                sb_PosrednieKrotkie.Enabled = True
            Else
                sb_PosrednieKrotkie.Enabled = False
            End If

            ' A and B are sized in millimetres. C, D and E show the size in inches, and the second
            ' caption changes per type.
            If ReadString("Marker_Numer") = lblMarkerB.Text Or ReadString("Marker_Numer") = lblMarkerA.Text Then
                lblRozmiar.Text = "Rozmiar markera [mm]"
                lblGrubosc.Text = "Grubość [mm]"
            End If

            If ReadString("Marker_Numer") = lblMarkerC.Text Then
                lblRozmiar.Text = "Rozmiar markera [cale]"
                lblGrubosc.Text = "Rozmiar markera [mm]"
            End If

            If ReadString("Marker_Numer") = lblMarkerD.Text Then
                lblRozmiar.Text = "Rozmiar markera [cale]"
                lblGrubosc.Text = "Grubość [mm]"
            End If

            If ReadString("Marker_Numer") = lblMarkerE.Text Then
                lblRozmiar.Text = "Rozmiar markera [cale]"
                lblGrubosc.Text = "Rozmiar markera [cale]"
            End If


            ' The previous flag is saved and restored rather than forced to False. Changing
            ' Minimum or Maximum can clamp a control's Value, and while the flag is raised this
            ' method ignores any re-entry that causes.
            Dim tmpBool As Boolean = Me._isUpdating
            Me._isUpdating = True
            ' Thickness may not exceed the stored marker size, scaled by ScaleFactor.
            nud_MarkerGrubosc.Maximum = ReadFloat("Marker_Rozmiar") * SettingsExport.SettingsExporter.ScaleFactor

            ' Only marker B needs margins of at least half its thickness. For example, a stored
            ' thickness of 4 gives a minimum of 2 × ScaleFactor on all three margins.
            If ReadString("Marker_Numer") = lblMarkerB.Text Then
                nud_MarginesCzolowy.Minimum = (ReadFloat("Marker_Grubosc") / 2) * SettingsExport.SettingsExporter.ScaleFactor
                nud_MarginesLewyPrawy.Minimum = (ReadFloat("Marker_Grubosc") / 2) * SettingsExport.SettingsExporter.ScaleFactor
                nud_MarginesTylny.Minimum = (ReadFloat("Marker_Grubosc") / 2) * SettingsExport.SettingsExporter.ScaleFactor
            Else
                ' Every other marker lets the margins go down to zero.
                nud_MarginesCzolowy.Minimum = 0
                nud_MarginesLewyPrawy.Minimum = 0
                nud_MarginesTylny.Minimum = 0
            End If

            ' The control values are written back after the limits are applied, so any clamped
            ' value is what gets stored. They are scaled by UnitScale and formatted with the
            ' invariant culture, so the XML always uses a dot as the decimal separator.
            Me.xmlInterface.GetElementsByTagName("Marker_Rozmiar")(0).InnerText = (Convert.ToSingle(nud_MarkerRozmiar.Value) * SettingsExport.SettingsExporter.UnitScale).ToString(CultureInfo.InvariantCulture)
            Me.xmlInterface.GetElementsByTagName("Marker_Grubosc")(0).InnerText = (Convert.ToSingle(nud_MarkerGrubosc.Value) * SettingsExport.SettingsExporter.UnitScale).ToString(CultureInfo.InvariantCulture)

            Me.xmlInterface.GetElementsByTagName("MarginesCzolowy")(0).InnerText = (Convert.ToSingle(nud_MarginesCzolowy.Value) * SettingsExport.SettingsExporter.UnitScale).ToString(CultureInfo.InvariantCulture)
            Me.xmlInterface.GetElementsByTagName("MarginesLewyPrawy")(0).InnerText = (Convert.ToSingle(nud_MarginesLewyPrawy.Value) * SettingsExport.SettingsExporter.UnitScale).ToString(CultureInfo.InvariantCulture)
            Me.xmlInterface.GetElementsByTagName("MarginesTylny")(0).InnerText = (Convert.ToSingle(nud_MarginesTylny.Value) * SettingsExport.SettingsExporter.UnitScale).ToString(CultureInfo.InvariantCulture)

            ' The flag is restored before the enable logic, which changes no numeric values.
            Me._isUpdating = tmpBool

            ' Exactly one marker label stays enabled: the stored one. Short intermediate marks are
            ' available only for A and B.
            If ReadString("Marker_Numer") = lblMarkerA.Text Then
                lblMarkerA.Enabled = True
                lblMarkerB.Enabled = False
                lblMarkerC.Enabled = False
                lblMarkerD.Enabled = False
                lblMarkerE.Enabled = False
                sb_PosrednieKrotkie.Enabled = True
            End If

            If ReadString("Marker_Numer") = lblMarkerB.Text Then
                lblMarkerA.Enabled = False
                lblMarkerB.Enabled = True
                lblMarkerC.Enabled = False
                lblMarkerD.Enabled = False
                lblMarkerE.Enabled = False
                sb_PosrednieKrotkie.Enabled = True
            End If

            If ReadString("Marker_Numer") = lblMarkerC.Text Then
                lblMarkerA.Enabled = False
                lblMarkerB.Enabled = False
                lblMarkerC.Enabled = True
                lblMarkerD.Enabled = False
                lblMarkerE.Enabled = False
                sb_PosrednieKrotkie.Enabled = False
            End If

            If ReadString("Marker_Numer") = lblMarkerD.Text Then
                lblMarkerA.Enabled = False
                lblMarkerB.Enabled = False
                lblMarkerC.Enabled = False
                lblMarkerD.Enabled = True
                lblMarkerE.Enabled = False
                sb_PosrednieKrotkie.Enabled = False
            End If

            If ReadString("Marker_Numer") = lblMarkerE.Text Then
                lblMarkerA.Enabled = False
                lblMarkerB.Enabled = False
                lblMarkerC.Enabled = False
                lblMarkerD.Enabled = False
                lblMarkerE.Enabled = True
                sb_PosrednieKrotkie.Enabled = False
            End If

            ' The descriptions and preview run last because they depend on every setting written
            ' above.
            DodajOpisExPanelMarker()
            DodajOpisExPanelMarginesy()
            Narysuj_podglad()
        End If

    End Sub

End Class
End Namespace
