' Lets the user edit the colors of twelve numbered patch pairs. Each pair has an upper and a lower
' color, held as either a DynamicPDF CMYK color or a spot color backed by its own ink. Each edit
' method copies the chosen patch's current color into shared ImpositionState fields, opens
' Form_Kolor modally, then rebuilds the patch color from whatever those fields hold after the
' dialog closes. Spot and CMYK colors are told apart by comparing the lowercased ToString of the
' stored color with the lowercased type name. After each edit, the matching option check box's
' tooltip is rewritten with both the upper and the lower description.
Option Strict Off

Imports ceTe.DynamicPDF
Imports System.Xml
Imports App.Geometry

Namespace Prinera
    Partial Public Class Dodatkowe_GeneratorPaskow
        Inherits DevComponents.DotNetBar.Office2007Form

        Public NewStripFilePath As String = ""
        ReadOnly ConfigXml As New XmlDocument
        ''' <summary>
        ''' Upper patch colors, indices 0 to 11. Each slot must hold a CmykColor or SpotColor before
        ''' an edit method runs: an empty slot makes ToString throw, and any other type leaves
        ''' ImpositionState unchanged before the dialog.
        ''' </summary>
        ReadOnly CellColors(11) As ceTe.DynamicPDF.Color
        ''' <summary>
        ''' Lower patch colors, with the same indexing and rules as CellColors, paired slot by slot
        ''' with _lowerSpotInks.
        ''' </summary>
        ReadOnly LowerCellColors(11) As ceTe.DynamicPDF.Color
        ''' <summary>
        ''' Inks parallel to CellColors. For a spot patch at index i, _upperSpotInks(i) supplies the
        ''' name and CMYK alternate that the edit methods read, so it is replaced together with the
        ''' color.
        ''' </summary>
        ReadOnly _upperSpotInks(11) As SpotColorInk
        ReadOnly _lowerSpotInks(11) As SpotColorInk
        ''' <summary>
        ''' Two documents, each with its own memory stream, created together with the form.
        ''' </summary>
        Private MainDocument As New Document
        Private SecondaryDocument As New Document
        Private PdfStream As New System.IO.MemoryStream
        Private SecondPdfStream As New System.IO.MemoryStream
        Private GapWidth As Single = 14.173F
        Private GapHeight As Single = 14.173F
        Private OffsetX As Single = 23.031F
        Private _suppressUpdates As Boolean = True
        ''' <summary>
        ''' One flag per patch index, the same length as the color arrays.
        ''' </summary>
        ReadOnly CheckedStates(11) As Boolean


#Region "***** Zdarzenia"

        ''' <summary>
        ''' The constructor only builds the designer controls. The color arrays are not filled here,
        ''' so they must be filled before either edit method is called.
        ''' </summary>
        Sub New()

            Call InitializeComponent()

        End Sub

#End Region

#Region "***** Definicja kolorów"


#Region "***** definicja kolorów kostek"


        ''' <summary>
        ''' uruchamiamy ten kolor kostki y (dolnej) i zmieniamy definicję z pantone2X na 4X
        ''' </summary>
        Public Sub DefiniujKolorKostkiDolnej(ByVal Numer_kostki As Integer)

            ' Edits the lower color of patch Numer_kostki. The value must be 0 to 11 because it
            ' indexes the twelve-slot arrays. The upper color is only read, for the tooltip.
            Dim tooltipPantone As String = ""


            ' Second tooltip line, describing the lower color. It stays empty if that slot holds
            ' neither a spot nor a CMYK color.
            Dim tooltipPantone1 As String = ""


            ' dla spotów tylko
            If LowerCellColors(Numer_kostki).ToString.ToLower = "ceTe.DynamicPDF.SpotColor".ToLower Then

                ' In the spot branch the picker is seeded from the ink's CMYK alternate rather
                ' than from the SpotColor itself, which only contributes the tint.
                Dim sc2sp As ceTe.DynamicPDF.SpotColor = CType(LowerCellColors(Numer_kostki), ceTe.DynamicPDF.SpotColor)

                Dim sc2sp2 As ceTe.DynamicPDF.SpotColorInk = _lowerSpotInks(Numer_kostki)

                ' Fractions go to the picker as percentages in fields named for other settings: C
                ' to CyanPercent, M to MagentaPercent, Y to YellowPercent and K to BlackPercent. For example, C
                ' 0.35 becomes 35 and is divided by 100 again on return.
                ImpositionState.CyanPercent = sc2sp2.AlternateColor.C * 100
                ImpositionState.MagentaPercent = sc2sp2.AlternateColor.M * 100
                ImpositionState.YellowPercent = sc2sp2.AlternateColor.Y * 100
                ImpositionState.BlackPercent = sc2sp2.AlternateColor.K * 100

                ' i nazwa sposób definicji; wszystko powinno być bez tint/shading
                ImpositionState.IsSpotColor = True ' kolor po koncwersji na CMYK
                ' Replace is case-sensitive, so only a lowercase "pantone" is removed. The ink is
                ' later rebuilt under whatever SpotColorName holds after the dialog.
                ImpositionState.SpotColorName = sc2sp2.Name.Replace("pantone", "") ' numer koloru Pantone


                ' Tint fraction to percent, e.g. 0.4 becomes 40. On return, SpotTint / 100 gives
                ' 0.4 again.
                ImpositionState.SpotTint = sc2sp.Tint * 100

            End If

            ' The CMYK branch copies the four components directly and clears IsSpotColor. SpotTint
            ' and SpotColorName keep whatever values an earlier edit left.
            If LowerCellColors(Numer_kostki).ToString.ToLower = "ceTe.DynamicPDF.CmykColor".ToLower Then

                Dim cmyk As ceTe.DynamicPDF.CmykColor = CType(LowerCellColors(Numer_kostki), ceTe.DynamicPDF.CmykColor)
                ImpositionState.CyanPercent = cmyk.C * 100
                ImpositionState.MagentaPercent = cmyk.M * 100
                ImpositionState.YellowPercent = cmyk.Y * 100
                ImpositionState.BlackPercent = cmyk.K * 100

                ImpositionState.IsSpotColor = False


            End If

            ' During the dialog the title carries the patch number, e.g. the base title plus " 3"
            ' for index 3. It is reset right after, so the next call starts from TitleText.
            Form_Kolor.Text = Form_Kolor.TitleText & " " & CStr(Numer_kostki)

            ' Modal, so execution waits here until the picker closes. Its result is not checked,
            ' so the values in ImpositionState are applied on any close.
            Form_Kolor.ShowDialog()

            Form_Kolor.Text = Form_Kolor.TitleText

            ' nadpisuje definicję koloru

            If ImpositionState.IsSpotColor = True Then '- kolor CMYK po konwersji na Pantone
                ' When SpotColorName equals the lowercased type-name text, the patch takes the ink
                ' and spot color held in ImpositionState instead of building new ones, so it
                ' shares those objects.
                If ImpositionState.SpotColorName = "ceTe.DynamicPDF.CmykColor".ToLower Then
                    _lowerSpotInks(Numer_kostki) = ImpositionState.CutMarkInk
                    LowerCellColors(Numer_kostki) = ImpositionState.CutMarkSpotColor
                Else
                    ' Otherwise a new ink named SpotColorName is built with the percentages turned
                    ' back into fractions as its alternate. The color becomes a SpotColor over
                    ' that ink at SpotTint / 100.
                    Dim akolor As New CmykColor(ImpositionState.CyanPercent / 100, ImpositionState.MagentaPercent / 100, ImpositionState.YellowPercent / 100, ImpositionState.BlackPercent / 100)
                    _lowerSpotInks(Numer_kostki) = New SpotColorInk(ImpositionState.SpotColorName, akolor)
                    LowerCellColors(Numer_kostki) = New SpotColor(ImpositionState.SpotTint / 100, _lowerSpotInks(Numer_kostki))

                End If
            End If

            ' A CMYK choice replaces only the color slot; _lowerSpotInks(i) keeps its previous
            ' ink.
            If ImpositionState.IsSpotColor = False Then
                LowerCellColors(Numer_kostki) = New CmykColor(ImpositionState.CyanPercent / 100, ImpositionState.MagentaPercent / 100, ImpositionState.YellowPercent / 100, ImpositionState.BlackPercent / 100)
            End If


            ' Tooltips are rebuilt from the stored colors after the write-back, so they show the
            ' values actually saved.
            If CellColors(Numer_kostki).ToString.ToLower = "ceTe.DynamicPDF.SpotColor".ToLower Then

                Dim sc2sp As ceTe.DynamicPDF.SpotColor = CType(CellColors(Numer_kostki), ceTe.DynamicPDF.SpotColor)
                ' The spot description uses the ink name and tint, e.g. a tint of 0.25 gives
                ' "Tint: 25%".
                tooltipPantone = _upperSpotInks(Numer_kostki).Name + ", " + "Tint: " + CStr(sc2sp.Tint * 100) + "%"
            End If

            If CellColors(Numer_kostki).ToString.ToLower = "ceTe.DynamicPDF.CmykColor".ToLower Then

                Dim cmyk As ceTe.DynamicPDF.CmykColor = CType(CellColors(Numer_kostki), ceTe.DynamicPDF.CmykColor)
                ' CMYK description, e.g. C 0.35 prints as "C: 35". Every operand is a string, so &
                ' and + both concatenate here.
                tooltipPantone = "C: " & CStr(cmyk.C * 100) & " M: " + CStr(cmyk.M * 100) + " Y: " + CStr(cmyk.Y * 100) + " K: " + CStr(cmyk.K * 100)


            End If


            ' teraz druga kostka
            If LowerCellColors(Numer_kostki).ToString.ToLower = "ceTe.DynamicPDF.SpotColor".ToLower Then

                Dim sc21 As ceTe.DynamicPDF.SpotColor = CType(LowerCellColors(Numer_kostki), ceTe.DynamicPDF.SpotColor)
                tooltipPantone1 = _lowerSpotInks(Numer_kostki).Name + ", " + "Tint: " + CStr(sc21.Tint * 100) + "%"
            End If


            If LowerCellColors(Numer_kostki).ToString.ToLower = "ceTe.DynamicPDF.CmykColor".ToLower Then

                Dim cmyk1 As ceTe.DynamicPDF.CmykColor = CType(LowerCellColors(Numer_kostki), ceTe.DynamicPDF.CmykColor)
                tooltipPantone1 = "C: " & CStr(cmyk1.C * 100) & " M: " + CStr(cmyk1.M * 100) + " Y: " + CStr(cmyk1.Y * 100) + " K: " + CStr(cmyk1.K * 100)

            End If


            ' The index picks the check box: 0 maps to OptionCheckBox1 and 11 to OptionCheckBox12.
            ' The text is the upper line, a line break, then the lower line.
            If Numer_kostki = 0 Then Me.ToolTip.SetToolTip(Me.OptionCheckBox1, tooltipPantone + vbCrLf + tooltipPantone1)
            If Numer_kostki = 1 Then Me.ToolTip.SetToolTip(Me.OptionCheckBox2, tooltipPantone + vbCrLf + tooltipPantone1)
            If Numer_kostki = 2 Then Me.ToolTip.SetToolTip(Me.OptionCheckBox3, tooltipPantone + vbCrLf + tooltipPantone1)
            If Numer_kostki = 3 Then Me.ToolTip.SetToolTip(Me.OptionCheckBox4, tooltipPantone + vbCrLf + tooltipPantone1)
            If Numer_kostki = 4 Then Me.ToolTip.SetToolTip(Me.OptionCheckBox5, tooltipPantone + vbCrLf + tooltipPantone1)
            If Numer_kostki = 5 Then Me.ToolTip.SetToolTip(Me.OptionCheckBox6, tooltipPantone + vbCrLf + tooltipPantone1)
            If Numer_kostki = 6 Then Me.ToolTip.SetToolTip(Me.OptionCheckBox7, tooltipPantone + vbCrLf + tooltipPantone1)
            If Numer_kostki = 7 Then Me.ToolTip.SetToolTip(Me.OptionCheckBox8, tooltipPantone + vbCrLf + tooltipPantone1)
            If Numer_kostki = 8 Then Me.ToolTip.SetToolTip(Me.OptionCheckBox9, tooltipPantone + vbCrLf + tooltipPantone1)
            If Numer_kostki = 9 Then Me.ToolTip.SetToolTip(Me.OptionCheckBox10, tooltipPantone + vbCrLf + tooltipPantone1)
            If Numer_kostki = 10 Then Me.ToolTip.SetToolTip(Me.OptionCheckBox11, tooltipPantone + vbCrLf + tooltipPantone1)
            If Numer_kostki = 11 Then Me.ToolTip.SetToolTip(Me.OptionCheckBox12, tooltipPantone + vbCrLf + tooltipPantone1)

        End Sub


        ''' <summary>
        ''' Mirror of the lower edit for the upper color. The lower color is only read, to fill the
        ''' second tooltip line.
        ''' </summary>
        Public Sub DefiniujKolorKostkiGornej(ByVal Numer_kostki As Integer)

            Dim tooltipPantone As String = ""


            Dim tooltipPantone1 As String = ""



            ' dla spotów tylko
            If CellColors(Numer_kostki).ToString.ToLower = "ceTe.DynamicPDF.SpotColor".ToLower Then

                ' Seeds the picker from _upperSpotInks(i) and the tint, with the same percent
                ' scaling as the lower edit.
                Dim sc2sp As ceTe.DynamicPDF.SpotColor = CType(CellColors(Numer_kostki), ceTe.DynamicPDF.SpotColor)

                Dim sc2sp2 As ceTe.DynamicPDF.SpotColorInk = _upperSpotInks(Numer_kostki)

                ImpositionState.CyanPercent = sc2sp2.AlternateColor.C * 100
                ImpositionState.MagentaPercent = sc2sp2.AlternateColor.M * 100
                ImpositionState.YellowPercent = sc2sp2.AlternateColor.Y * 100
                ImpositionState.BlackPercent = sc2sp2.AlternateColor.K * 100

                ' i nazwa sposób definicji; wszystko powinno być bez tint/shading
                ImpositionState.IsSpotColor = True ' kolor po koncwersji na CMYK
                ImpositionState.SpotColorName = sc2sp2.Name.Replace("pantone", "") ' numer koloru Pantone


                ImpositionState.SpotTint = sc2sp.Tint * 100

            End If

            If CellColors(Numer_kostki).ToString.ToLower = "ceTe.DynamicPDF.CmykColor".ToLower Then

                Dim cmyk As ceTe.DynamicPDF.CmykColor = CType(CellColors(Numer_kostki), ceTe.DynamicPDF.CmykColor)
                ImpositionState.CyanPercent = cmyk.C * 100
                ImpositionState.MagentaPercent = cmyk.M * 100
                ImpositionState.YellowPercent = cmyk.Y * 100
                ImpositionState.BlackPercent = cmyk.K * 100

                ImpositionState.IsSpotColor = False


            End If

            Form_Kolor.Text = Form_Kolor.TitleText & " " & CStr(Numer_kostki)

            ' Waits for the picker to close. Whatever ImpositionState holds on close is written
            ' back below.
            Form_Kolor.ShowDialog()
            Form_Kolor.Text = Form_Kolor.TitleText


            ' Unlike the lower patch, a spot choice here always builds a fresh ink from
            ' SpotColorName and the CMYK alternate.
            If ImpositionState.IsSpotColor = True Then
                Dim akolor As New CmykColor(ImpositionState.CyanPercent / 100, ImpositionState.MagentaPercent / 100, ImpositionState.YellowPercent / 100, ImpositionState.BlackPercent / 100)
                _upperSpotInks(Numer_kostki) = New SpotColorInk(ImpositionState.SpotColorName, akolor)
                ' The color and its ink are replaced together, keeping CellColors(i) and
                ' _upperSpotInks(i) paired for the next edit and for the tooltip below.
                CellColors(Numer_kostki) = New SpotColor(ImpositionState.SpotTint / 100, _upperSpotInks(Numer_kostki))

            End If

            If ImpositionState.IsSpotColor = False Then
                ' When the patch becomes CMYK, _upperSpotInks(i) is left as it was.
                CellColors(Numer_kostki) = New CmykColor(ImpositionState.CyanPercent / 100, ImpositionState.MagentaPercent / 100, ImpositionState.YellowPercent / 100, ImpositionState.BlackPercent / 100)
            End If


            ' The upper line comes first and is built from the color just saved.
            If CellColors(Numer_kostki).ToString.ToLower = "ceTe.DynamicPDF.SpotColor".ToLower Then

                Dim sc2sp As ceTe.DynamicPDF.SpotColor = CType(CellColors(Numer_kostki), ceTe.DynamicPDF.SpotColor)
                tooltipPantone = _upperSpotInks(Numer_kostki).Name + ", " + "Tint: " + CStr(sc2sp.Tint * 100) + "%"
            End If

            If CellColors(Numer_kostki).ToString.ToLower = "ceTe.DynamicPDF.CmykColor".ToLower Then

                Dim cmyk As ceTe.DynamicPDF.CmykColor = CType(CellColors(Numer_kostki), ceTe.DynamicPDF.CmykColor)
                tooltipPantone = "C: " & CStr(cmyk.C * 100) & " M: " + CStr(cmyk.M * 100) + " Y: " + CStr(cmyk.Y * 100) + " K: " + CStr(cmyk.K * 100)

            End If


            ' teraz druga kostka
            If LowerCellColors(Numer_kostki).ToString.ToLower = "ceTe.DynamicPDF.SpotColor".ToLower Then

                ' The lower line is read unchanged from LowerCellColors, so the tooltip keeps both
                ' halves even though only the upper one was edited.
                Dim sc21 As ceTe.DynamicPDF.SpotColor = CType(LowerCellColors(Numer_kostki), ceTe.DynamicPDF.SpotColor)
                tooltipPantone1 = _lowerSpotInks(Numer_kostki).Name + ", " + "Tint: " + CStr(sc21.Tint * 100) + "%"
            End If


            If LowerCellColors(Numer_kostki).ToString.ToLower = "ceTe.DynamicPDF.CmykColor".ToLower Then

                Dim cmyk1 As ceTe.DynamicPDF.CmykColor = CType(LowerCellColors(Numer_kostki), ceTe.DynamicPDF.CmykColor)
                tooltipPantone1 = "C: " & CStr(cmyk1.C * 100) & " M: " + CStr(cmyk1.M * 100) + " Y: " + CStr(cmyk1.Y * 100) + " K: " + CStr(cmyk1.K * 100)

            End If


            ' Same index-to-check-box mapping as the lower edit. An index outside 0 to 11 would
            ' already have thrown at the first array access.
            If Numer_kostki = 0 Then Me.ToolTip.SetToolTip(Me.OptionCheckBox1, tooltipPantone + vbCrLf + tooltipPantone1)
            If Numer_kostki = 1 Then Me.ToolTip.SetToolTip(Me.OptionCheckBox2, tooltipPantone + vbCrLf + tooltipPantone1)
            If Numer_kostki = 2 Then Me.ToolTip.SetToolTip(Me.OptionCheckBox3, tooltipPantone + vbCrLf + tooltipPantone1)
            If Numer_kostki = 3 Then Me.ToolTip.SetToolTip(Me.OptionCheckBox4, tooltipPantone + vbCrLf + tooltipPantone1)
            If Numer_kostki = 4 Then Me.ToolTip.SetToolTip(Me.OptionCheckBox5, tooltipPantone + vbCrLf + tooltipPantone1)
            If Numer_kostki = 5 Then Me.ToolTip.SetToolTip(Me.OptionCheckBox6, tooltipPantone + vbCrLf + tooltipPantone1)
            If Numer_kostki = 6 Then Me.ToolTip.SetToolTip(Me.OptionCheckBox7, tooltipPantone + vbCrLf + tooltipPantone1)
            If Numer_kostki = 7 Then Me.ToolTip.SetToolTip(Me.OptionCheckBox8, tooltipPantone + vbCrLf + tooltipPantone1)
            If Numer_kostki = 8 Then Me.ToolTip.SetToolTip(Me.OptionCheckBox9, tooltipPantone + vbCrLf + tooltipPantone1)
            If Numer_kostki = 9 Then Me.ToolTip.SetToolTip(Me.OptionCheckBox10, tooltipPantone + vbCrLf + tooltipPantone1)
            If Numer_kostki = 10 Then Me.ToolTip.SetToolTip(Me.OptionCheckBox11, tooltipPantone + vbCrLf + tooltipPantone1)
            If Numer_kostki = 11 Then Me.ToolTip.SetToolTip(Me.OptionCheckBox12, tooltipPantone + vbCrLf + tooltipPantone1)

        End Sub

#End Region


#End Region



    End Class
End Namespace
