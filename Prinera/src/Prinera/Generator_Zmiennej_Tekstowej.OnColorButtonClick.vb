' Lets the user pick the contour colour through Form_Kolor and turns the result into a DynamicPDF
' colour stored in _borderColor. The values are seeded into App.Geometry.ImpositionState before
' the dialog opens and read back from it only on OK. Afterwards the colour is rebuilt, a custom
' spot ink is recorded in FontCache, and Podglad_kolor runs last.
Namespace Prinera
Partial Class Generator_Zmiennej_Tekstowej
    Inherits DevComponents.DotNetBar.Office2007Form

    Private Sub OnColorButtonClick(d As Object, e As EventArgs) Handles ButtonX_KolorKontur.Click
        ' Seeding matters because on OK every value is read back from this shared state, so
        ' whatever is left here becomes the form's colour.
        App.Geometry.ImpositionState.CyanPercent = ThirdBlockValue1
        App.Geometry.ImpositionState.MagentaPercent = ThirdBlockValue2
        App.Geometry.ImpositionState.YellowPercent = ThirdBlockValue3
        App.Geometry.ImpositionState.BlackPercent = ThirdBlockValue4
        App.Geometry.ImpositionState.IsSpotColor = ThirdBlockFlag

        App.Geometry.ImpositionState.SpotColorName = ThirdBlockText
        App.Geometry.ImpositionState.SpotTint = ThirdBlockAlign

        Form_Kolor.ShowDialog()
        If Form_Kolor.DialogResult = DialogResult.OK Then
            ThirdBlockValue1 = App.Geometry.ImpositionState.CyanPercent
            ThirdBlockValue2 = App.Geometry.ImpositionState.MagentaPercent
            ThirdBlockValue3 = App.Geometry.ImpositionState.YellowPercent
            ThirdBlockValue4 = App.Geometry.ImpositionState.BlackPercent

            ThirdBlockFlag = App.Geometry.ImpositionState.IsSpotColor

            ThirdBlockText = App.Geometry.ImpositionState.SpotColorName
            ThirdBlockAlign = App.Geometry.ImpositionState.SpotTint

            ' The label shows percents for a process colour, e.g. "C:0 M:100 Y:0 K:0", or the
            ' quoted ink name and tint for a spot colour.
            If ThirdBlockFlag = False Then ButtonX_KolorKontur.Text = My.Resources.ResourceStrings.txtKolor & " C:" & ThirdBlockValue1 & " M:" & ThirdBlockValue2 & " Y:" & ThirdBlockValue3 & " K:" & ThirdBlockValue4
            If ThirdBlockFlag = True Then ButtonX_KolorKontur.Text = My.Resources.ResourceStrings.txtKolor & " """ & ThirdBlockText & """ " & My.Resources.ResourceStrings.txtOdcien & " """ & ThirdBlockAlign & """"
        End If
        ' This also runs after Cancel, rebuilding _borderColor from the unchanged values.
        If ThirdBlockFlag = False Then
            _borderColor = New ceTe.DynamicPDF.CmykColor(ThirdBlockValue1 / 100, ThirdBlockValue2 / 100, ThirdBlockValue3 / 100, ThirdBlockValue4 / 100)
        End If
        If ThirdBlockFlag = True Then
            ' Percentages become fractions, e.g. 40 gives 0.4. This CMYK mix is the ink's
            ' alternate colour, and a tint of 50 gives SpotColor 0.5.
            Dim cmykColor1 As New ceTe.DynamicPDF.CmykColor(ThirdBlockValue1 / 100, ThirdBlockValue2 / 100, ThirdBlockValue3 / 100, ThirdBlockValue4 / 100)
            Dim spotColorInk1 As New ceTe.DynamicPDF.SpotColorInk(ThirdBlockText, cmykColor1)
            _borderColor = New ceTe.DynamicPDF.SpotColor(ThirdBlockAlign / 100, spotColorInk1)

            If ThirdBlockText = "Black" Then
                ' The name Black reuses CutMarkInk instead of the ink just built, and is kept out
                ' of FontCache below.
                _borderColor = New ceTe.DynamicPDF.SpotColor(ThirdBlockAlign / 100, App.Geometry.ImpositionState.CutMarkInk)
            End If

            If Not ThirdBlockText = "Black" Then
                ' Removing first replaces any entry for this ink name. The values are stored as
                ' "C,M,Y,K", e.g. "0,100,0,0", as the options window stores its inks.
                SettingsExport.SettingsExporter.FontCache.Remove(ThirdBlockText)
                SettingsExport.SettingsExporter.FontCache.Add(ThirdBlockText, (ThirdBlockValue1 & "," & ThirdBlockValue2 & "," & ThirdBlockValue3 & "," & ThirdBlockValue4))
            End If
        End If
        Podglad_kolor()

    End Sub


End Class
End Namespace
