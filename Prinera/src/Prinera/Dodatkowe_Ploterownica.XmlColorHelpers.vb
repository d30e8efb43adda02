' Keeps the form's XML settings document in step with its scaling and optimisation controls, and
' turns colour nodes in that document into DynamicPDF colours shown on a button. The value-changed
' handlers write the control's value into the first element whose tag equals the control's Name,
' then recompute scaling and refresh the scaling panel text. Colour nodes are read by child
' position: 0 is the type ("kolor" or "spot"), 1 the spot name, 2 to 5 the C, M, Y and K
' percentages, and 6 the tint. UtworzKolorZNode only reads a node, while DefiniujKolor passes the
' node through ImpositionState to the Form_Kolor dialog and writes the result back.
Imports System.Xml
Imports DevComponents
Imports DevComponents.DotNetBar
Imports ceTe.DynamicPDF.PageElements
Imports O2S.Components.PDFView4NET
Imports SettingsExport
Imports App.Geometry


Namespace Prinera
Partial Public Class Dodatkowe_Ploterownica
    Inherits DevComponents.DotNetBar.Office2007Form


    ''' <summary>
    ''' Width and height values are multiplied by SettingsExporter.UnitScale before being stored, so
    ''' the XML holds the scaled figure rather than what the control shows; a value of 2.5 with a
    ''' UnitScale of 10 is stored as "25".
    ''' </summary>
    Private Sub OnScaleFactorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_WysokoscWartosc.ValueChanged, nud_SzerokoscWartosc.ValueChanged
        ' While _isUpdating is set, the controls are being filled by code, so the handler writes
        ' nothing back into the XML.
        If _isUpdating Then Exit Sub
        ' sender is typed Object, so .name and .Value are resolved by late binding; the invariant
        ' culture always writes a dot as the decimal separator, whatever the user's locale.
        Me.xmlInterface.GetElementsByTagName(sender.name.ToString)(0).InnerText = Convert.ToString(sender.Value * SettingsExporter.UnitScale, Globalization.CultureInfo.InvariantCulture)
        ' Recalculation runs only after the new value is in the XML, and the panel description is
        ' refreshed last.
        Oblicz_Skalowanie(True)
        Me.DodajOpisExPanelSkalowanie()
    End Sub

    Private Sub OnFieldValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_ProcentWysokosc.ValueChanged, nud_ProcentSzerokosc.ValueChanged
        If _isUpdating Then Exit Sub
        ' Percentage fields are stored exactly as entered, with no unit scaling.
        Me.xmlInterface.GetElementsByTagName(sender.name.ToString)(0).InnerText = Convert.ToString(sender.Value, Globalization.CultureInfo.InvariantCulture)
        Oblicz_Skalowanie(True)
        Me.DodajOpisExPanelSkalowanie()
    End Sub

    Private Sub OnOptimizationCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chb_Optymalizacja.CheckedChanged

        If _isUpdating Then Exit Sub
        ' The Boolean is converted implicitly, so the element holds "True" or "False".
        Me.xmlInterface.GetElementsByTagName("xmldata_ploterownica_optymalizacja")(0).InnerText = Me.chb_Optymalizacja.Checked

        ' The warning is shown only when the option is switched on and while
        ' Form_Glowna.Komunikat_sb_Optymalizacja is still True; switching it off never asks.
        If Me.chb_Optymalizacja.Checked = True Then
            If Form_Glowna.Komunikat_sb_Optymalizacja = True Then
                Select Case SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtKomunikatOptymalizacjaON, _
                                My.Resources.ResourceStrings.txtOstrzezenie, "", "", "YesNo", "?"c, True)
                    ' Whichever answer is given, the option stays checked; the only thing acted on
                    ' is the "do not show again" box, which turns off later warnings.
                    Case 2
                        If DialogForm.ChB_NiePokazujKomunikatu.Checked = True Then
                            Form_Glowna.Komunikat_sb_Optymalizacja = False
                            Exit Sub
                        End If
                    Case Else
                        If DialogForm.ChB_NiePokazujKomunikatu.Checked = True Then
                            Form_Glowna.Komunikat_sb_Optymalizacja = False
                        End If
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the child at position indeks of the first element named NodeName. CInt throws if the
    ''' text is not numeric and rounds halves to even, so "2.5" gives 2 and "3.5" gives 4.
    ''' </summary>
    Public Function NodeInt2(ByVal xml_doc As Xml.XmlDocument, ByVal NodeName As String, ByVal indeks As Integer) As Integer
        Dim nodeInt As Integer
        nodeInt = CInt(xml_doc.GetElementsByTagName(NodeName)(0).ChildNodes.Item(indeks).InnerText)
        Return nodeInt
    End Function

    Public Function UtworzKolorZNode(ByVal xml_doc As Xml.XmlDocument, ByVal NazwaNode As String, ByVal Klawisz As ButtonX) As ceTe.DynamicPDF.Color
        ' ImpositionState.CutMarkSpotColor is returned unchanged when the type child is neither
        ' "kolor" nor "spot".
        Dim kolor_cmyk_rgb As ceTe.DynamicPDF.Color = ImpositionState.CutMarkSpotColor

        ' The type is compared in lower case, so "Kolor" or "KOLOR" also match. Percentages are
        ' divided by 100 to get the 0 to 1 range; a cyan child of "40" becomes 0.4.
        If xml_doc.GetElementsByTagName(NazwaNode)(0).ChildNodes(0).InnerText.ToLower = "kolor" Then
            kolor_cmyk_rgb = New ceTe.DynamicPDF.CmykColor(CSng(xml_doc.GetElementsByTagName(NazwaNode)(0).ChildNodes(2).InnerText) / 100, CSng(xml_doc.GetElementsByTagName(NazwaNode)(0).ChildNodes(3).InnerText) / 100, CSng(xml_doc.GetElementsByTagName(NazwaNode)(0).ChildNodes(4).InnerText) / 100, CSng(xml_doc.GetElementsByTagName(NazwaNode)(0).ChildNodes(5).InnerText) / 100)
            Klawisz.Text = "C:" & xml_doc.GetElementsByTagName(NazwaNode)(0).ChildNodes(2).InnerText & " ; M:" & xml_doc.GetElementsByTagName(NazwaNode)(0).ChildNodes(3).InnerText & " ; Y:" & xml_doc.GetElementsByTagName(NazwaNode)(0).ChildNodes(4).InnerText & " ; K:" & xml_doc.GetElementsByTagName(NazwaNode)(0).ChildNodes(5).InnerText
        End If

        If xml_doc.GetElementsByTagName(NazwaNode)(0).ChildNodes(0).InnerText.ToLower = "spot" Then
            Dim kolorCMYK As ceTe.DynamicPDF.CmykColor = New ceTe.DynamicPDF.CmykColor(CSng(xml_doc.GetElementsByTagName(NazwaNode)(0).ChildNodes(2).InnerText) / 100, CSng(xml_doc.GetElementsByTagName(NazwaNode)(0).ChildNodes(3).InnerText) / 100, CSng(xml_doc.GetElementsByTagName(NazwaNode)(0).ChildNodes(4).InnerText) / 100, CSng(xml_doc.GetElementsByTagName(NazwaNode)(0).ChildNodes(5).InnerText) / 100)
            Dim kolorSpot As ceTe.DynamicPDF.SpotColorInk = New ceTe.DynamicPDF.SpotColorInk(xml_doc.GetElementsByTagName(NazwaNode)(0).ChildNodes(1).InnerText, kolorCMYK)
            kolor_cmyk_rgb = New ceTe.DynamicPDF.SpotColor(CSng(xml_doc.GetElementsByTagName(NazwaNode)(0).ChildNodes(6).InnerText) / 100, kolorSpot)
            Klawisz.Text = kolorSpot.Name & " ; " & My.Resources.ResourceStrings.txtOdcien & " : " & xml_doc.GetElementsByTagName(NazwaNode)(0).ChildNodes(6).InnerText & "%"
        End If
        Return kolor_cmyk_rgb
    End Function

    ''' <summary>
    ''' ImpositionState fields carry the values into Form_Kolor and back: CyanPercent, MagentaPercent,
    ''' YellowPercent and BlackPercent hold C, M, Y and K, and IsSpotColor marks a spot colour.
    ''' </summary>
    Public Function DefiniujKolor(ByVal NazwaNode As String, ByVal Klawisz As ButtonX) As ceTe.DynamicPDF.Color
        ' When the node's type matches neither branch, ImpositionState keeps whatever an earlier
        ' call left in it, and the dialog opens with those values.
        Dim kolor_cmyk_rgb As ceTe.DynamicPDF.Color = ImpositionState.CutMarkSpotColor

        If xmlInterface.GetElementsByTagName(NazwaNode)(0).ChildNodes(0).InnerText.ToString.ToLower = "spot" Then
            ImpositionState.CyanPercent = CInt(xmlInterface.GetElementsByTagName(NazwaNode)(0).ChildNodes(2).InnerText)
            ImpositionState.MagentaPercent = CInt(xmlInterface.GetElementsByTagName(NazwaNode)(0).ChildNodes(3).InnerText)
            ImpositionState.YellowPercent = CInt(xmlInterface.GetElementsByTagName(NazwaNode)(0).ChildNodes(4).InnerText)
            ImpositionState.BlackPercent = CInt(xmlInterface.GetElementsByTagName(NazwaNode)(0).ChildNodes(5).InnerText)
            ImpositionState.IsSpotColor = True
            ImpositionState.SpotColorName = xmlInterface.GetElementsByTagName(NazwaNode)(0).ChildNodes(1).InnerText
            ' CByte throws an OverflowException for tints below 0 or above 255.
            ImpositionState.SpotTint = CByte(CInt(xmlInterface.GetElementsByTagName(NazwaNode)(0).ChildNodes(6).InnerText))
        End If


        If xmlInterface.GetElementsByTagName(NazwaNode)(0).ChildNodes(0).InnerText.ToString.ToLower = "kolor" Then
            ImpositionState.CyanPercent = CInt(xmlInterface.GetElementsByTagName(NazwaNode)(0).ChildNodes(2).InnerText)
            ImpositionState.MagentaPercent = CInt(xmlInterface.GetElementsByTagName(NazwaNode)(0).ChildNodes(3).InnerText)
            ImpositionState.YellowPercent = CInt(xmlInterface.GetElementsByTagName(NazwaNode)(0).ChildNodes(4).InnerText)
            ImpositionState.BlackPercent = CInt(xmlInterface.GetElementsByTagName(NazwaNode)(0).ChildNodes(5).InnerText)
            ' SpotColorName and SPOT_Odcien keep whatever an earlier call left in them.
            ImpositionState.IsSpotColor = False

        End If

        ' The dialog is modal, so everything below reads the values Form_Kolor left in
        ' ImpositionState after it closes.
        Form_Kolor.ShowDialog()

        If ImpositionState.IsSpotColor = True Then
            ' Only spot colours write the name and tint back; the CMYK children are written
            ' further down for both kinds.
            xmlInterface.GetElementsByTagName(NazwaNode)(0).ChildNodes(1).InnerText = ImpositionState.SpotColorName
            xmlInterface.GetElementsByTagName(NazwaNode)(0).ChildNodes(6).InnerText = CStr((ImpositionState.SpotTint))

            Dim dane_kolor_cmyk As ceTe.DynamicPDF.CmykColor = New ceTe.DynamicPDF.CmykColor(ImpositionState.CyanPercent / 100, ImpositionState.MagentaPercent / 100, ImpositionState.YellowPercent / 100, ImpositionState.BlackPercent / 100)
            Dim dane_kolor_spot As ceTe.DynamicPDF.SpotColorInk = New ceTe.DynamicPDF.SpotColorInk(ImpositionState.SpotColorName, dane_kolor_cmyk)
            kolor_cmyk_rgb = New ceTe.DynamicPDF.SpotColor(CSng(ImpositionState.SpotTint / 100), dane_kolor_spot)
            Klawisz.Text = ImpositionState.SpotColorName & " ; " & My.Resources.ResourceStrings.txtOdcien & " : " & CStr((ImpositionState.SpotTint)) & "%"
        End If

        'ustawienia CMYK
        If ImpositionState.IsSpotColor = False Then
            ' Dividing Integers with / gives a Double, so 25 becomes 0.25 before CSng narrows it.
            kolor_cmyk_rgb = New ceTe.DynamicPDF.CmykColor(CSng(ImpositionState.CyanPercent / 100), CSng(ImpositionState.MagentaPercent / 100), CSng(ImpositionState.YellowPercent / 100), CSng(ImpositionState.BlackPercent / 100))
            Klawisz.Text = "C:" & CStr(ImpositionState.CyanPercent) & " ; M:" & CStr(ImpositionState.MagentaPercent) & " ; Y:" & CStr(ImpositionState.YellowPercent) & " ; K:" & CStr(ImpositionState.BlackPercent)
        End If

        ' The type child is always rewritten from IsSpotColor, so a node whose type was neither
        ' word is saved as "kolor" or "spot" after the dialog.
        xmlInterface.GetElementsByTagName(NazwaNode)(0).ChildNodes(0).InnerText = If(ImpositionState.IsSpotColor, "spot", "kolor")
        xmlInterface.GetElementsByTagName(NazwaNode)(0).ChildNodes(2).InnerText = CStr(ImpositionState.CyanPercent)
        xmlInterface.GetElementsByTagName(NazwaNode)(0).ChildNodes(3).InnerText = CStr(ImpositionState.MagentaPercent)
        xmlInterface.GetElementsByTagName(NazwaNode)(0).ChildNodes(4).InnerText = CStr(ImpositionState.YellowPercent)
        xmlInterface.GetElementsByTagName(NazwaNode)(0).ChildNodes(5).InnerText = CStr(ImpositionState.BlackPercent)

        Return kolor_cmyk_rgb
    End Function

End Class
End Namespace
