' Renders one EAN-13 or EAN-8 barcode, optionally with a 2- or 5-digit supplement, into a
' single-page PDF held in memory in _pdfStream. The EAN8 switch and the supplement radio buttons
' choose the symbol class. The page is sized to the symbol plus a margin on each side, and its
' size is shown in Lbl_rozmiar. The Wykonaj button is re-enabled only when drawing succeeds, so it
' acts on a freshly drawn stream.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements

Namespace Prinera
Partial Public Class Dodatkowe_EAN13_v1
    Inherits DevComponents.DotNetBar.Office2007Form

    Public Sub Oblicz_kod()
        Cursor.Current = Cursors.WaitCursor
        ButtonX_Wykonaj.Enabled = False

        ' A new stream is made on each call, so the PDF never mixes in output from an earlier run.
        _pdfStream = New System.IO.MemoryStream()

        Dim doc As Document
        Dim strona As Page
        Dim prostokat As PageElements.Rectangle = Nothing

        doc = New Document
        strona = Nothing
        ' The background values are percentages, so 50 becomes 0.5, the 0 to 1 fraction that
        ' CmykColor takes.
        Dim cmykColor As New CmykColor(BackgroundCyan / 100, BackgroundMagenta / 100, BackgroundYellow / 100, BackgroundBlack / 100)

        BarcodeText = TB_SingleCode.Text
        ' Turns the scale percentage into a factor, so 150 gives 1.5.
        Dim _nudwar = Convert.ToSingle(nud_Skala.Value / 100)

        Try

            ' The symbol is placed at 0,0, and the rectangle is used only for its width and
            ' height, which size the page. The width adds the margin on both sides: a symbol width
            ' of 100, a margin of 2 and a UnitScale of 3 give 100 + 2*2*3 = 112.
            If RB_0cyfr.Checked = True And SB_EAN8.Value = False Then
                Dim symbol = New BarCoding.Ean13(BarcodeText, 0, 0, _nudwar)
                prostokat = New PageElements.Rectangle(0, 0, symbol.GetSymbolWidth() + 2 * Nud_MarginesLP.Value * SettingsExport.SettingsExporter.UnitScale, symbol.Height + 2 * Nud_MarginesGD.Value * SettingsExport.SettingsExporter.UnitScale, 0, cmykColor)
                strona = New Page(prostokat.Width, prostokat.Height, 0)
                strona.Elements.Add(symbol)
            End If

            If RB_2cyfry.Checked = True And SB_EAN8.Value = False Then
                Dim symbol = New BarCoding.Ean13Sup2(BarcodeText, 0, 0, _nudwar)
                prostokat = New PageElements.Rectangle(0, 0, symbol.GetSymbolWidth() + 2 * Nud_MarginesLP.Value * SettingsExport.SettingsExporter.UnitScale, symbol.Height + 2 * Nud_MarginesGD.Value * SettingsExport.SettingsExporter.UnitScale, 0, cmykColor)
                strona = New Page(prostokat.Width, prostokat.Height, 0)
                strona.Elements.Add(symbol)
            End If

            If RB_5cyfr.Checked = True And SB_EAN8.Value = False Then
                Dim symbol = New BarCoding.Ean13Sup5(BarcodeText, 0, 0, _nudwar)
                prostokat = New PageElements.Rectangle(0, 0, symbol.GetSymbolWidth() + 2 * Nud_MarginesLP.Value * SettingsExport.SettingsExporter.UnitScale, symbol.Height + 2 * Nud_MarginesGD.Value * SettingsExport.SettingsExporter.UnitScale, 0, cmykColor)
                strona = New Page(prostokat.Width, prostokat.Height, 0)
                strona.Elements.Add(symbol)
            End If

            If RB_0cyfr.Checked = True And SB_EAN8.Value = True Then
                Dim symbol = New BarCoding.Ean8(BarcodeText, 0, 0, _nudwar)
                prostokat = New PageElements.Rectangle(0, 0, symbol.GetSymbolWidth() + 2 * Nud_MarginesLP.Value * SettingsExport.SettingsExporter.UnitScale, symbol.Height + 2 * Nud_MarginesGD.Value * SettingsExport.SettingsExporter.UnitScale, 0, cmykColor)
                strona = New Page(prostokat.Width, prostokat.Height, 0)
                strona.Elements.Add(symbol)
            End If

            If RB_2cyfry.Checked = True And SB_EAN8.Value = True Then
                Dim symbol = New BarCoding.Ean8Sup2(BarcodeText, 0, 0, _nudwar)
                prostokat = New PageElements.Rectangle(0, 0, symbol.GetSymbolWidth() + 2 * Nud_MarginesLP.Value * SettingsExport.SettingsExporter.UnitScale, symbol.Height + 2 * Nud_MarginesGD.Value * SettingsExport.SettingsExporter.UnitScale, 0, cmykColor)
                strona = New Page(prostokat.Width, prostokat.Height, 0)
                strona.Elements.Add(symbol)
            End If

            If RB_5cyfr.Checked = True And SB_EAN8.Value = True Then
                Dim symbol = New BarCoding.Ean8Sup5(BarcodeText, 0, 0, _nudwar)
                prostokat = New PageElements.Rectangle(0, 0, symbol.GetSymbolWidth() + 2 * Nud_MarginesLP.Value * SettingsExport.SettingsExporter.UnitScale, symbol.Height + 2 * Nud_MarginesGD.Value * SettingsExport.SettingsExporter.UnitScale, 0, cmykColor)
                strona = New Page(prostokat.Width, prostokat.Height, 0)
                strona.Elements.Add(symbol)
            End If

            ' Each page dimension is made positive, multiplied by ScaleFactor and rounded to one
            ' decimal place. If no branch above matched, strona is still Nothing, so this line
            ' throws and control passes to the catch.
            Lbl_rozmiar.Text = Math.Round(Math.Abs(strona.Dimensions.Width) * SettingsExport.SettingsExporter.ScaleFactor, 1) & " x " & Math.Round(Math.Abs(strona.Dimensions.Height) * SettingsExport.SettingsExporter.ScaleFactor, 1)
            doc.Pages.Add(strona)
            doc.Draw(_pdfStream)

            ButtonX_Wykonaj.Enabled = True
        Catch ex As Exception
            ' Any exception while building or drawing leaves the button disabled until a later
            ' call succeeds.
            ButtonX_Wykonaj.Enabled = False
        End Try

        Cursor.Current = Cursors.Default

    End Sub

End Class
End Namespace
