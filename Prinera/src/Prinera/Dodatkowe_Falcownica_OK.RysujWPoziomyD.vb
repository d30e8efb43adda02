' Draws red horizontal dimension markings onto a DynamicPDF page for this form's imposition
' preview, and handles several of the form's events. The drawing routine sizes everything in
' multiples of SettingsExporter.UnitScale. It adds end ticks and a dashed guide, then either
' arrowheads with a length caption or unit ticks, depending on the length. The radio handlers
' write the chosen side mode into ConfigXml for the selected schema and regenerate the preview,
' but only while _isDirty is set. The copy button captures the selected schema node and makes the
' schema list editable, and closing the form releases the preview stream.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Text
Imports DevComponents.DotNetBar
Imports System.Xml
Imports System.IO
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Public Class Dodatkowe_Falcownica_OK
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Rysowanie"


    Sub RysujWPoziomyD(ByVal kw As String, ByVal xstart As Single, ByVal ystart As Single, ByVal dlugosc As Single, ByVal MyPage As ceTe.DynamicPDF.Page)

        ' The same red is used for every stroke, fill and band drawn below.
        Dim MyPen As New ceTe.DynamicPDF.RgbColor(1, 0, 0)

        MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(xstart, ystart, xstart + dlugosc, ystart, 1, MyPen))
        ' End ticks reach 2.5 units above and below ystart at both ends and are drawn twice as
        ' thick as the main line.
        MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(xstart, ystart - 2.5 * SettingsExporter.UnitScale, xstart, ystart + 2.5 * SettingsExporter.UnitScale, 2, MyPen))
        MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(xstart + dlugosc, ystart - 2.5 * SettingsExporter.UnitScale, xstart + dlugosc, ystart + 2.5 * SettingsExporter.UnitScale, 2, MyPen))
        ' The dashed guide sits at the right end only and spans the current page's trim box
        ' height, starting at PageGapTop.
        MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(xstart + dlugosc, ImpositionState.PageGapTop, xstart + dlugosc, ImpositionState.PageGapTop + SettingsExporter.CurrentPage.TrimBox.Height, 0.5, MyPen, LineStyle.Dash))

        ' A length above 8 units gets arrowheads and a caption; a length of 8 units or less gets
        ' unit ticks in the Else branch instead.
        If dlugosc > 8 * SettingsExporter.UnitScale Then
            ' Each arrowhead is a closed, filled triangle with its tip on the line end, and its
            ' base lies 2 units inward and spans 2 units vertically.
            Dim MyPath As ceTe.DynamicPDF.PageElements.Path = New ceTe.DynamicPDF.PageElements.Path(xstart, ystart, MyPen, MyPen, 0, LineStyle.Solid, True)
            MyPath.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(xstart + 2 * SettingsExporter.UnitScale, ystart - 1 * SettingsExporter.UnitScale))
            MyPath.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(xstart + 2 * SettingsExporter.UnitScale, ystart + 1 * SettingsExporter.UnitScale))
            MyPage.Elements.Add(MyPath)

            MyPath = New ceTe.DynamicPDF.PageElements.Path(xstart + dlugosc, ystart, MyPen, MyPen, 0, LineStyle.Solid, True)
            MyPath.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(xstart + dlugosc - 2 * SettingsExporter.UnitScale, ystart - 1 * SettingsExporter.UnitScale))
            MyPath.SubPaths.Add(New ceTe.DynamicPDF.PageElements.LineSubPath(xstart + dlugosc - 2 * SettingsExporter.UnitScale, ystart + 1 * SettingsExporter.UnitScale))
            MyPage.Elements.Add(MyPath)
        End If


        If dlugosc > 8 * SettingsExporter.UnitScale Then

            ' The caption is the length times ScaleFactor, rounded to one decimal (a length of 50
            ' with ScaleFactor 2 shows 100). It is right-aligned in a box as long as the line and
            ' 5 units tall, centred on ystart.
            Dim MyTBox As ceTe.DynamicPDF.PageElements.Label = New ceTe.DynamicPDF.PageElements.Label(Math.Round(dlugosc * SettingsExporter.ScaleFactor, 1), xstart, ystart - 2.5 * SettingsExporter.UnitScale, dlugosc, 5 * SettingsExporter.UnitScale, _captionFont, 10, ceTe.DynamicPDF.TextAlign.Right, _captionColor)

            Dim dlugoscT = _captionFont.GetTextWidth(Math.Round(dlugosc * SettingsExporter.ScaleFactor, 1), 10)
            ' A band 5 units thick is centred on the line's midpoint, as wide as the caption text
            ' plus 1 unit each side. It is added before the label, so the label follows it in
            ' element order.
            MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(xstart + dlugosc / 2 - 1 * SettingsExporter.UnitScale - dlugoscT / 2, ystart, xstart + dlugosc / 2 + 1 * SettingsExporter.UnitScale + dlugoscT / 2, ystart, 5 * SettingsExporter.UnitScale, MyPen))
            MyTBox.VAlign = ceTe.DynamicPDF.VAlign.Bottom
            MyPage.Elements.Add(MyTBox)

        Else
            ' With UnitScale 1, a length of 5.5 gives a ceiling of 6, which drops to 5 ticks at
            ' 1..5. A length of 5 gives 4 ticks, so no tick lands on the right end tick. A length
            ' of 0 gives -1, and the loop is skipped.
            Dim ile_lini As Integer = Math.Ceiling(dlugosc / SettingsExporter.UnitScale)
            If (ile_lini + 1) * SettingsExporter.UnitScale > dlugosc Then
                ile_lini = ile_lini - 1
            End If


            For i As Integer = 1 To ile_lini
                MyPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(xstart + i * SettingsExporter.UnitScale, ystart - 1 * SettingsExporter.UnitScale, xstart + i * SettingsExporter.UnitScale, ystart + 1 * SettingsExporter.UnitScale, 0.5, MyPen))

            Next

        End If

    End Sub

#End Region

    Private Sub HandleFormClosed(ByVal d As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            _previewStream.Dispose()
            _currentFilePath = ""
            Viewer.Visible = False

        Catch ex As Exception

        Finally
            ' Repeating the reset here clears the path and hides the viewer even when Dispose
            ' throws, because the Catch swallows that exception.
            _currentFilePath = ""
            Viewer.Visible = False

        End Try
    End Sub


    Private Sub OnAllPagesSelected( _
    ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles RB_All.CheckedChanged
        ' The Autoprzebieg element is picked by ListaSchematow.SelectedIndex, so those elements
        ' must be in the same order as the list items.
        If _isDirty Then
            ConfigXml.GetElementsByTagName("Autoprzebieg")(ListaSchematow.SelectedIndex).InnerText = "yes"
            ' CheckedChanged also fires when this button is unchecked, which still writes its
            ' value, but only the button that became checked regenerates the preview.
            If RB_All.Checked Then
                GenerujPodglad(nud_Filepage.Value)
            End If
        End If

    End Sub
    Private Sub OnFrontSideSelected( _
            ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles RB_Recto.CheckedChanged
        If _isDirty Then
            ConfigXml.GetElementsByTagName("Autoprzebieg")(ListaSchematow.SelectedIndex).InnerText = "rectoonly"
            If RB_Recto.Checked Then
                GenerujPodglad(nud_Filepage.Value)
            End If
        End If
    End Sub
    Private Sub OnBackSideSelected( _
            ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles RB_Verso.CheckedChanged
        If _isDirty Then
            ConfigXml.GetElementsByTagName("Autoprzebieg")(ListaSchematow.SelectedIndex).InnerText = "versoonly"
            If RB_Verso.Checked Then
                GenerujPodglad(nud_Filepage.Value)
            End If
        End If

    End Sub


    Private Sub OnSchemaCopySelected( _
        ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ButtonX_New.Click

        ButtonX_New.Enabled = False

        ' The node kept for copying is the child at the selected index under the first
        ' ustawienia_impozycji element. The button stays disabled after this handler.
        wezelkopiowany = ConfigXml.SelectNodes("/konfiguracja/ustawienia_impozycji")(0).ChildNodes(ListaSchematow.SelectedIndex)
        ListaSchematow.DropDownStyle = ComboBoxStyle.DropDown
        ListaSchematow.Text = ""
        ListaSchematow.Select()


    End Sub

End Class
End Namespace
