' Builds a single EAN-13 or EAN-8 barcode as a one-page PDF, with an optional two- or five-digit
' add-on. The two colour buttons pass the barcode and background colours to the Form_Kolor dialog
' and back through ImpositionState. Each colour is either process CMYK or a named spot ink with a
' tint, and it is kept in form fields between clicks. Changing the scale, the margins, the add-on
' choice, the EAN-8 switch or the code text calls Oblicz_kod. The generate handler turns the
' stored colours into DynamicPDF colours, fits a page to the symbol plus its margins and saves it
' through SettingsExporter, while Sprawdz_kod checks that a code has the digit count the current
' symbology needs.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.PageElements.BarCoding
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Dodatkowe_EAN13_v1
    Inherits DevComponents.DotNetBar.Office2007Form


    Private Sub OnCodeColorClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_KolorKodu.Click
        ' The colour dialog exchanges values through ImpositionState: CyanPercent, MagentaPercent,
        ' YellowPercent and BlackPercent carry C, M, Y and K, IsSpotColor the spot flag, SpotColorName the
        ' ink name and TintPercent the tint. CInt rounds the stored Single to a whole number
        ' before it is handed over.
        ImpositionState.CyanPercent = CInt(CodeCyan)
        ImpositionState.MagentaPercent = CInt(CodeMagenta)
        ImpositionState.YellowPercent = CInt(CodeYellow)
        ImpositionState.BlackPercent = CInt(CodeBlack)
        ImpositionState.IsSpotColor = kkSpot
        ImpositionState.SpotColorName = kkSpotName
        ImpositionState.SpotTint = kkSpotTinta
        My.Forms.Form_Kolor.ShowDialog()
        ' The kk* fields are overwritten only when the dialog returns OK, so cancelling keeps the
        ' previous barcode colour and caption.
        If My.Forms.Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then
            CodeCyan = ImpositionState.CyanPercent
            CodeMagenta = ImpositionState.MagentaPercent
            CodeYellow = ImpositionState.YellowPercent
            CodeBlack = ImpositionState.BlackPercent
            kkSpot = ImpositionState.IsSpotColor
            kkSpotName = ImpositionState.SpotColorName
            kkSpotTinta = ImpositionState.SpotTint
            ' The caption shows the four CMYK percentages for a process colour, or the ink name
            ' and tint percent for a spot colour.
            If kkSpot = False Then btn_KolorKodu.Text = My.Resources.ResourceStrings.txtKolor_kodu & ": C=" & CodeCyan & " M=" & CodeMagenta & " Y=" & CodeYellow & " K=" & CodeBlack
            If kkSpot = True Then btn_KolorKodu.Text = My.Resources.ResourceStrings.txtKolor_kodu & ": " & kkSpotName & " " & My.Resources.ResourceStrings.txtOdcien & ": " & kkSpotTinta & "%"
        End If
    End Sub

    Private Sub OnCloseClick(ByVal sender As Object, ByVal e As EventArgs)
        Close()
    End Sub

    ''' <summary>
    ''' Works like the barcode colour handler but reads and writes the kt* background fields and the
    ''' btn_KolorTla caption.
    ''' </summary>
    Private Sub OnBackgroundColorClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_KolorTla.Click
        ImpositionState.CyanPercent = CInt(BackgroundCyan)
        ImpositionState.MagentaPercent = CInt(BackgroundMagenta)
        ImpositionState.YellowPercent = CInt(BackgroundYellow)
        ImpositionState.BlackPercent = CInt(BackgroundBlack)
        ImpositionState.IsSpotColor = ktSpot
        ImpositionState.SpotColorName = ktSpotName
        ImpositionState.SpotTint = ktSpotTinta
        My.Forms.Form_Kolor.ShowDialog()
        If My.Forms.Form_Kolor.DialogResult = Windows.Forms.DialogResult.OK Then
            BackgroundCyan = ImpositionState.CyanPercent
            BackgroundMagenta = ImpositionState.MagentaPercent
            BackgroundYellow = ImpositionState.YellowPercent
            BackgroundBlack = ImpositionState.BlackPercent
            ktSpot = ImpositionState.IsSpotColor
            ktSpotName = ImpositionState.SpotColorName
            ktSpotTinta = ImpositionState.SpotTint
            If ktSpot = False Then btn_KolorTla.Text = My.Resources.ResourceStrings.txtKolor_tla & ": C=" & BackgroundCyan & " M=" & BackgroundMagenta & " Y=" & BackgroundYellow & " K=" & BackgroundBlack
            If ktSpot = True Then btn_KolorTla.Text = My.Resources.ResourceStrings.txtKolor_tla & ": " & ktSpotName & " " & My.Resources.ResourceStrings.txtOdcien & ": " & ktSpotTinta & "%"
        End If
    End Sub

    Private Sub OnScaleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nud_Skala.ValueChanged
        Oblicz_kod()
    End Sub

    Private Sub OnGenerateClick(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonX_Wykonaj.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim doc As New Document()
        Dim BgColor As Color = Nothing
        ' The stored percentages run from 0 to 100 and DynamicPDF takes fractions, so each is
        ' divided by 100; for example, C=40 becomes 0.4.
        If ktSpot = False Then
            BgColor = New CmykColor(CSng(BackgroundCyan / 100), CSng(BackgroundMagenta / 100), CSng(BackgroundYellow / 100), CSng(BackgroundBlack / 100))
        End If
        If ktSpot = True Then
            Dim clr As New CmykColor(CSng(BackgroundCyan / 100), CSng(BackgroundMagenta / 100), CSng(BackgroundYellow / 100), CSng(BackgroundBlack / 100))
            Dim tint As New SpotColorInk(ktSpotName, clr)
            ' The tint is scaled the same way, so a tint of 50 gives a SpotColor at 0.5 of the ink
            ' built from the CMYK values above.
            BgColor = New SpotColor(CSng(ktSpotTinta / 100), tint)
            ' An ink named "Registration" replaces the ink built above with
            ' ImpositionState.CutMarkInk, so its CMYK values are not used for the PDF colour.
            If ktSpotName = "Registration" Then
                BgColor = New SpotColor(CSng(ktSpotTinta / 100), ImpositionState.CutMarkInk)
            End If
            ' For any other ink name, any earlier FontCache entry for that name is removed before
            ' the current values are added as a "C,M,Y,K" string, so the cache keeps one entry per
            ' ink name.
            If ktSpotName <> "Registration" Then SettingsExporter.FontCache.Remove(ktSpotName)
            If ktSpotName <> "Registration" Then SettingsExporter.FontCache.Add(ktSpotName, BackgroundCyan & "," & BackgroundMagenta & "," & BackgroundYellow & "," & BackgroundBlack)
        End If

        ' Builds the barcode colour from the kk* fields by the same rules as the background colour
        ' above.
        Dim BCcolor As Color = Nothing
        If kkSpot = False Then
            BCcolor = New CmykColor(CSng(CodeCyan / 100), CSng(CodeMagenta / 100), CSng(CodeYellow / 100), CSng(CodeBlack / 100))
        End If

        If kkSpot = True Then
            Dim clr As New CmykColor(CSng(CodeCyan / 100), CSng(CodeMagenta / 100), CSng(CodeYellow / 100), CSng(CodeBlack / 100))
            Dim tint As New SpotColorInk(kkSpotName, clr)
            BCcolor = New SpotColor(CSng(kkSpotTinta / 100), tint)
            If kkSpotName = "Registration" Then
                BCcolor = New SpotColor(CSng(kkSpotTinta / 100), ImpositionState.CutMarkInk)
            End If
            If kkSpotName <> "Registration" Then SettingsExporter.FontCache.Remove(kkSpotName)
            If kkSpotName <> "Registration" Then SettingsExporter.FontCache.Add(kkSpotName, CodeCyan & "," & CodeMagenta & "," & CodeYellow & "," & CodeBlack)
        End If

        ' nud_Skala holds a percentage, so 100 gives a symbol scale of 1.0 and 150 gives 1.5.
        Dim barScale As Single = CSng(nud_Skala.Value / 100)
        Dim fond As Rectangle = Nothing
        Dim pdfPage As Page = Nothing
        ' The text box content becomes both the barcode data and the default PDF file name.
        BarcodeText = TB_SingleCode.Text

        ' Six blocks cover the combinations of the add-on radio buttons and the EAN-8 switch, and
        ' each builds the same layout with a different symbol class. With one radio button
        ' checked, exactly one block runs.
        If RB_0cyfr.Checked = True And SB_EAN8.Value = False Then
            'BarCode
            Dim s1 As New Ean13(BarcodeText, 0, 0, barScale)


            ' The background rectangle is the symbol size plus the margin on each side, with
            ' margins converted by UnitScale; for example, a width of 100 with a left/right margin
            ' of 3 and a UnitScale of 2 gives 100 + 2*3*2 = 112.
            fond = New Rectangle(0, 0, s1.GetSymbolWidth + (2 * Nud_MarginesLP.Value * SettingsExporter.UnitScale), s1.Height + (2 * Nud_MarginesGD.Value * SettingsExporter.UnitScale), 0, BgColor)
            s1.Color = BCcolor
            ' Offsetting the symbol by one margin on each axis puts it in the middle of the
            ' rectangle.
            s1.X = CSng(Nud_MarginesLP.Value * SettingsExporter.UnitScale)
            s1.Y = CSng(Nud_MarginesGD.Value * SettingsExporter.UnitScale)

            ' The page is exactly the rectangle's size with zero page margins, so the PDF is
            ' trimmed to the barcode plus its margins.
            pdfPage = New Page(fond.Width, fond.Height, 0)
            ' With a transparent background the rectangle is left out, but the page keeps the size
            ' that includes the margins.
            If SB_TloPrzezroczyste.Value = False Then
                pdfPage.Elements.Add(fond)
            End If

            pdfPage.Elements.Add(s1)
        End If

        ' EAN-13 with a two-digit add-on.
        If RB_2cyfry.Checked = True And SB_EAN8.Value = False Then
            'BarCode
            Dim s1 As New Ean13Sup2(BarcodeText, 0, 0, barScale)


            fond = New Rectangle(0, 0, s1.GetSymbolWidth + (2 * Nud_MarginesLP.Value * SettingsExporter.UnitScale), s1.Height + (2 * Nud_MarginesGD.Value * SettingsExporter.UnitScale), 0, BgColor)
            s1.Color = BCcolor
            s1.X = CSng(Nud_MarginesLP.Value * SettingsExporter.UnitScale)
            s1.Y = CSng(Nud_MarginesGD.Value * SettingsExporter.UnitScale)

            pdfPage = New Page(fond.Width, fond.Height, 0)
            If SB_TloPrzezroczyste.Value = False Then
                pdfPage.Elements.Add(fond)
            End If

            pdfPage.Elements.Add(s1)
        End If

        ' EAN-13 with a five-digit add-on.
        If RB_5cyfr.Checked = True And SB_EAN8.Value = False Then
            'BarCode
            Dim s1 As New Ean13Sup5(BarcodeText, 0, 0, barScale)


            fond = New Rectangle(0, 0, s1.GetSymbolWidth + (2 * Nud_MarginesLP.Value * SettingsExporter.UnitScale), s1.Height + (2 * Nud_MarginesGD.Value * SettingsExporter.UnitScale), 0, BgColor)
            s1.Color = BCcolor
            s1.X = CSng(Nud_MarginesLP.Value * SettingsExporter.UnitScale)
            s1.Y = CSng(Nud_MarginesGD.Value * SettingsExporter.UnitScale)


            pdfPage = New Page(fond.Width, fond.Height, 0)
            If SB_TloPrzezroczyste.Value = False Then
                pdfPage.Elements.Add(fond)
            End If

            pdfPage.Elements.Add(s1)
        End If

        ' EAN-8 with no add-on.
        If RB_0cyfr.Checked = True And SB_EAN8.Value = True Then
            'BarCode
            Dim s1 As New Ean8(BarcodeText, 0, 0, barScale)


            fond = New Rectangle(0, 0, s1.GetSymbolWidth + (2 * Nud_MarginesLP.Value * SettingsExporter.UnitScale), s1.Height + (2 * Nud_MarginesGD.Value * SettingsExporter.UnitScale), 0, BgColor)
            s1.Color = BCcolor
            s1.X = CSng(Nud_MarginesLP.Value * SettingsExporter.UnitScale)
            s1.Y = CSng(Nud_MarginesGD.Value * SettingsExporter.UnitScale)


            pdfPage = New Page(fond.Width, fond.Height, 0)
            If SB_TloPrzezroczyste.Value = False Then
                pdfPage.Elements.Add(fond)
            End If

            pdfPage.Elements.Add(s1)
        End If

        ' EAN-8 with a two-digit add-on.
        If RB_2cyfry.Checked = True And SB_EAN8.Value = True Then
            'BarCode
            Dim s1 As New Ean8Sup2(BarcodeText, 0, 0, barScale)


            fond = New Rectangle(0, 0, s1.GetSymbolWidth + (2 * Nud_MarginesLP.Value * SettingsExporter.UnitScale), s1.Height + (2 * Nud_MarginesGD.Value * SettingsExporter.UnitScale), 0, BgColor)
            s1.Color = BCcolor
            s1.X = CSng(Nud_MarginesLP.Value * SettingsExporter.UnitScale)
            s1.Y = CSng(Nud_MarginesGD.Value * SettingsExporter.UnitScale)


            pdfPage = New Page(fond.Width, fond.Height, 0)
            If SB_TloPrzezroczyste.Value = False Then
                pdfPage.Elements.Add(fond)
            End If

            pdfPage.Elements.Add(s1)
        End If

        ' EAN-8 with a five-digit add-on.
        If RB_5cyfr.Checked = True And SB_EAN8.Value = True Then
            'BarCode
            Dim s1 As New Ean8Sup5(BarcodeText, 0, 0, barScale)


            fond = New Rectangle(0, 0, s1.GetSymbolWidth + (2 * Nud_MarginesLP.Value * SettingsExporter.UnitScale), s1.Height + (2 * Nud_MarginesGD.Value * SettingsExporter.UnitScale), 0, BgColor)
            s1.Color = BCcolor
            s1.X = CSng(Nud_MarginesLP.Value * SettingsExporter.UnitScale)
            s1.Y = CSng(Nud_MarginesGD.Value * SettingsExporter.UnitScale)


            pdfPage = New Page(fond.Width, fond.Height, 0)
            If SB_TloPrzezroczyste.Value = False Then
                pdfPage.Elements.Add(fond)
            End If

            pdfPage.Elements.Add(s1)
        End If


        ' With merging enabled, SettingsExporter decorates the page before it is added to the
        ' document.
        If SettingsExporter.IsMergeEnabled = True Then SettingsExporter.DecorateWithSecondaryArea(pdfPage)

        doc.Pages.Add(pdfPage)


        ' This default path from OutputPath's folder is replaced by the dialog's choice, and only
        ' the dialog's file name is used for saving.
        Dim directory As String = IO.Path.GetDirectoryName(OutputPath) & "\" & BarcodeText & ".pdf"
        SaveFileDialog1.FileName = BarcodeText & ".pdf"
        ' The file is saved only when the dialog returns OK. After a successful save, the shell
        ' opens the folder and then the PDF, and any launch failure is ignored so the form keeps
        ' running.
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            directory = SaveFileDialog1.FileName
            If SettingsExporter.SaveDocument(doc, SaveFileDialog1.FileName, False) Then
                Try
                    Process.Start(IO.Path.GetDirectoryName(directory))
                    Process.Start(directory)
                Catch ex As Exception
                End Try
            End If
        End If

        ' Repaints the form and restores the normal cursor after the wait cursor set at the start.
        Refresh()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Margin changes call Oblicz_kod again.
    ''' </summary>
    Private Sub RecalculateOnMarginLeftRightChange(ByVal sender As Object, ByVal e As EventArgs) Handles Nud_MarginesLP.ValueChanged
        Oblicz_kod()
    End Sub

    Private Sub RecalculateOnMarginTopBottomChange(ByVal sender As Object, ByVal e As EventArgs) Handles Nud_MarginesGD.ValueChanged
        Oblicz_kod()
    End Sub

    ''' <summary>
    ''' Switching between radio buttons raises CheckedChanged on both the button being cleared and
    ''' the one being set, so Oblicz_kod can run twice for one switch.
    ''' </summary>
    Private Sub RecalculateOnTwoDigitsChange(ByVal sender As Object, ByVal e As EventArgs) Handles RB_2cyfry.CheckedChanged
        Oblicz_kod()
    End Sub

    Private Sub RecalculateOnFiveDigitsChange(ByVal sender As Object, ByVal e As EventArgs) Handles RB_5cyfr.CheckedChanged
        Oblicz_kod()
    End Sub

    Private Sub RecalculateOnNoAddOnChange(ByVal sender As Object, ByVal e As EventArgs) Handles RB_0cyfr.CheckedChanged
        Oblicz_kod()
    End Sub

    Private Sub RecalculateOnEan8Toggle(ByVal sender As Object, ByVal e As EventArgs) Handles SB_EAN8.ValueChanged
        Oblicz_kod()
    End Sub

    ''' <summary>
    ''' Returns True when the code, with semicolons removed, is all digits and its length is either
    ''' the expected count or one more. For EAN-13 with no add-on, 12 or 13 digits pass, while 11 or
    ''' 14 fail.
    ''' </summary>
    Public Function Sprawdz_kod(ByVal read_wiersz As String) As Boolean

        Dim Result As Boolean = True
        Dim win_true As String = "0123456789"

        ' The expected count is 12, 14 or 17 for EAN-13 and 7, 9 or 12 for EAN-8, for no add-on
        ' and two- or five-digit add-ons. If no radio button is checked it stays 0, so only a
        ' string of length 0 or 1 can pass.
        Dim num_lenght As Integer = 0

        If RB_0cyfr.Checked = True And SB_EAN8.Value = False Then
            num_lenght = 12
        End If

        If RB_2cyfry.Checked = True And SB_EAN8.Value = False Then
            num_lenght = 14
        End If

        If RB_5cyfr.Checked = True And SB_EAN8.Value = False Then
            num_lenght = 17
        End If


        If RB_0cyfr.Checked = True And SB_EAN8.Value = True Then
            num_lenght = 7

        End If

        If RB_2cyfry.Checked = True And SB_EAN8.Value = True Then
            num_lenght = 9
        End If

        If RB_5cyfr.Checked = True And SB_EAN8.Value = True Then
            num_lenght = 12

        End If


        ' Semicolons do not count toward the length; for example, "5901234123457;12" becomes 15
        ' digits, which passes for EAN-13 with a two-digit add-on (14 + 1).
        read_wiersz = read_wiersz.Replace(";", "")

        If Len(read_wiersz) < num_lenght Then
            Result = False
            Return Result
        End If


        If Len(read_wiersz) = num_lenght Then
            For i = 1 To num_lenght
                ' Mid is 1-based, and InStr returns 0 when the character is not in "0123456789",
                ' so any non-digit rejects the code.
                If InStr(win_true, Mid(read_wiersz, i, 1)) = 0 Then
                    Result = False
                    Return Result
                End If
            Next
        End If

        If Len(read_wiersz) = num_lenght + 1 Then
            For i = 1 To num_lenght + 1
                If InStr(win_true, Mid(read_wiersz, i, 1)) = 0 Then
                    Result = False
                    Return Result
                End If
            Next
        End If

        ' Anything longer than the expected count plus one is rejected.
        If Len(read_wiersz) > num_lenght + 1 Then
            Result = False
            Return Result
        End If


        Return Result
    End Function

    ''' <summary>
    ''' Each edit of the code text calls Oblicz_kod again.
    ''' </summary>
    Private Sub RecalculateOnCodeTextChange(ByVal sender As Object, ByVal e As EventArgs) Handles TB_SingleCode.TextChanged
        Oblicz_kod()
    End Sub


End Class
End Namespace
