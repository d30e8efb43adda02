Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements

Namespace Prinera
Partial Class Generator_Zmiennej_Tekstowej
    ''' <summary>
    ''' Draws one sample of the variable text into Viewer2: the text before, the test string (or the first number of
    ''' the range, padded as SaveNumberList pads it) and the text after, in the chosen font, size and colour, with the
    ''' spaces around it, the background and border when switched on, and the shift (page points, as the drag sets it).
    ''' </summary>
    Private Sub Podglad_kolor()
        Dim numer As String = txtCiagTestowy.Text
        If numer = "" Then
            numer = CStr(CInt(nud_OD.Value))
            If sb_Format.Value AndAlso TextBox2.Text <> "" AndAlso numer.Length < nud_CyfrWNumerze.Value Then numer = New String(TextBox2.Text(0), CInt(nud_CyfrWNumerze.Value) - numer.Length) & numer
        End If
        Dim tekst As String = TextBox_TekstPRZED.Text & numer & TextBox_TekstPO.Text
        Dim czcionka As ceTe.DynamicPDF.Font = If(_embeddedFont IsNot Nothing, _embeddedFont, ceTe.DynamicPDF.Font.Helvetica)
        Dim rozmiar As Single = CSng(NUP_FontRozmiar.Value)
        Dim szer As Single = czcionka.GetTextWidth(tekst, rozmiar), wys As Single = rozmiar * 1.2F
        Dim x0 As Single = CSng(DI_OdstepPrzed.Value), y0 As Single = CSng(DI_OdstepNad.Value)
        Dim w As Single = x0 + szer + CSng(DI_OdstepPo.Value), h As Single = y0 + wys + CSng(DI_OdstepPod.Value)
        Dim strona As New Page(w + 20, h + 20, 0)
        If SB_ZTlem.Value AndAlso _backgroundColor IsNot Nothing Then strona.Elements.Add(New Rectangle(10, 10, w, h, _backgroundColor, _backgroundColor, 0))
        If SB_Kontur.Value AndAlso _borderColor IsNot Nothing Then strona.Elements.Add(New Rectangle(10, 10, w, h, _borderColor, Nothing, CSng(NUD_GruboscKontur.Value)))
        strona.Elements.Add(New Label(tekst, 10 + x0 + CSng(NUP_PrzesuniecieH.Value), 10 + y0 + CSng(NUP_PrzesuniecieV.Value), szer, wys, czcionka, rozmiar, If(_textColor IsNot Nothing, _textColor, Grayscale.Black)))
        Dim dokument As New Document
        dokument.Pages.Add(strona)
        Dim strumien As New IO.MemoryStream
        dokument.Draw(strumien)
        PdfDocument2.Load(strumien)
    End Sub
End Class
End Namespace
