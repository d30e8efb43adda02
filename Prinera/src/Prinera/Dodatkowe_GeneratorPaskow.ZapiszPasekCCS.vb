' Backs a form that defines a strip of twelve cubes. Event handlers react to the numeric inputs,
' the scroll bar, the colour buttons and bound text controls by updating shared fields and
' redrawing the cube and strip previews, and ZapiszPasekCCS serialises that state to an XML file.
' Most handlers skip their work while _suppressUpdates is set, so code that fills the controls can
' change values without setting off redraws. GapWidth is written by the cube-height handler and
' later saved as HeightK. CellColors, LowerCellColors and the two spot-ink arrays supply the
' per-cube colour sections of the file, while OnXmlValueChanged mirrors edited control text into
' the in-memory _stripDefinition document rather than the file.
Imports System.Xml
Imports System.Globalization
Imports System.Text
Imports ceTe.DynamicPDF
Imports DevComponents.DotNetBar

Namespace Prinera
Partial Public Class Dodatkowe_GeneratorPaskow
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Pola i Stałe"

    ''' <summary>
    ''' Reprezentuje zawartość definicji pasków.
    ''' </summary>
    Private ReadOnly _stripDefinition As XmlDocument

#End Region

#Region "Obsługa zdarzeń kontrolek"

    ''' <summary>
    ''' Stores the cube height as GapWidth by multiplying the control value by
    ''' SettingsExporter.UnitScale; for example, a value of 5 with a scale of 2 stores 10.
    ''' </summary>
    Private Sub OnCubeHeightChanged (d As Object, e As EventArgs) Handles nud_PaskiWysokoscKostki.ValueChanged
        If Not Me._suppressUpdates Then
            Me.GapWidth = Convert.ToSingle (Me.nud_PaskiWysokoscKostki.Value)*SettingsExport.SettingsExporter.UnitScale
            ' The width input stays disabled for the duration of both preview redraws and is
            ' enabled again once they finish.
            Me.nud_PaskiSzerokoscKostki.Enabled = False
            Me.RysujPodgladKostekDefiniowanych ()
            Me.RysujPodgladPaskaDefiniowanego ()
            Me.nud_PaskiSzerokoscKostki.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Recalculates the strip length first, so the strip preview is drawn after the length has been
    ''' updated; the zone-count input stays disabled across both calls.
    ''' </summary>
    Private Sub OnStripCountChanged (d As Object, e As EventArgs) Handles nud_PaskiIloscStref.ValueChanged
        If Not Me._suppressUpdates Then
            Me.nud_PaskiIloscStref.Enabled = False
            Me.ObliczDlugoscPaska_definiowanego ()
            Me.RysujPodgladPaskaDefiniowanego ()
            Me.nud_PaskiIloscStref.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Passes the help address to Process.Start, which hands it to the shell's default handler for
    ''' that kind of address.
    ''' </summary>
    Private Sub OnHelpLinkClicked (d As Object, e As System.ComponentModel.CancelEventArgs)
        Process.Start ("http://www.pomoc.example")
    End Sub

    ''' <summary>
    ''' Assigns a colour to one upper cube and then redraws both previews so they show it.
    ''' </summary>
    Private Sub OnUpperCubeColorChanged (d As Object, e As EventArgs) Handles BtnKolorKostkiGornej.Click
        ' d is late-bound: the cube index comes from the name of the control that opened the
        ' sender's menu. Every K is removed, Val reads the leading digits and the result is
        ' shifted to zero-based, so a source named K5 gives Val("5") = 5 and index 4.
        Me.DefiniujKolorKostkiGornej ((CInt (Val (d.Menu.SourceControl.Name.ToString.Replace ("K", "")))) - 1)
        Me.RysujPodgladKostekDefiniowanych ()
        Me.RysujPodgladPaskaDefiniowanego ()
    End Sub

    ''' <summary>
    ''' Follows the same path as the upper-colour handler, but assigns the lower cube colour through
    ''' DefiniujKolorKostkiDolnej.
    ''' </summary>
    Private Sub OnLowerCubeColorChanged (d As Object, e As EventArgs) Handles BtnKolorKostkiDolnej.Click
        Me.DefiniujKolorKostkiDolnej ((CInt (Val (d.Menu.SourceControl.Name.ToString.Replace ("K", "")))) - 1)
        Me.RysujPodgladKostekDefiniowanych ()
        Me.RysujPodgladPaskaDefiniowanego ()
    End Sub

    ''' <summary>
    ''' Handles MouseUp on the cubes. Only a right click relabels the two colour buttons
    ''' with the cube's control name, which ties the menu to that cube.
    ''' </summary>
    Private Sub OnCubeMouseUp (d As Object, e As MouseEventArgs) Handles OptionCheckBox9.MouseUp, OptionCheckBox8.MouseUp, OptionCheckBox7.MouseUp, OptionCheckBox12.MouseUp, OptionCheckBox11.MouseUp, OptionCheckBox10.MouseUp,
        OptionCheckBox3.MouseUp, OptionCheckBox2.MouseUp, OptionCheckBox1.MouseUp, OptionCheckBox6.MouseUp, OptionCheckBox5.MouseUp, OptionCheckBox4.MouseUp

        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Me.BtnKolorKostkiGornej.Text = d.Name.ToString + " &>"
            Me.BtnKolorKostkiDolnej.Text = d.Name.ToString + " <&"
        End If
    End Sub

    ''' <summary>
    ''' Uses the sender's Tag as an element name and overwrites the first matching element of
    ''' _stripDefinition with the sender's Text. The Tag must name an element already in the
    ''' document, because indexing an empty match list yields Nothing. Nothing is written while
    ''' SettingsExporter.IsLoading is set, so filling controls from a loaded file does not echo
    ''' values back.
    ''' </summary>
    Private Sub OnXmlValueChanged (d As Object, e As EventArgs)
        If Not SettingsExport.SettingsExporter.IsLoading Then
            Me._stripDefinition.GetElementsByTagName (CStr (d.Tag))(0).InnerText = CStr (d.Text)
        End If
    End Sub

    ''' <summary>
    ''' Redraws both previews when the bottom-drawing scroll bar moves; its value is saved later as
    ''' DrawBottom.
    ''' </summary>
    Private Sub OnPreviewRefreshRequested (d As Object, e As EventArgs) Handles sb_PaskiRysujDolne.ValueChanged
        If Not Me._suppressUpdates Then
            Me.RysujPodgladKostekDefiniowanych ()
            Me.RysujPodgladPaskaDefiniowanego ()
        End If
    End Sub

#End Region

#Region "Funkcja zapisu paska"

    ''' <summary>
    ''' Writes the current strip settings to the file path nazwa_paska as indented UTF-8 XML and
    ''' replaces any existing file. The Using block disposes the writer, which closes the file even
    ''' if a write throws.
    ''' </summary>
    Public Sub ZapiszPasekCCS (nazwa_paska As String)

        'Zapis ustawień paska do pliku XML
        Using writer As New XmlTextWriter (nazwa_paska, Encoding.UTF8)
            writer.Formatting = Formatting.Indented
            writer.WriteStartDocument ()
            writer.WriteStartElement ("Strip")
            ' These two numbers use the invariant culture, so a decimal point is always written;
            ' 2.5 stays "2.5" even on a Polish system.
            writer.WriteElementString ("WidthK", Me.OffsetX.ToString (CultureInfo.InvariantCulture))
            writer.WriteElementString ("HeightK", Me.GapWidth.ToString (CultureInfo.InvariantCulture))
            ' ScaleWidth holds the zone count and DrawBottom holds the scroll-bar position.
            writer.WriteElementString ("ScaleWidth", CStr (Me.nud_PaskiIloscStref.Value))
            writer.WriteElementString ("DrawBottom", CStr (Me.sb_PaskiRysujDolne.Value))
            ' UseOutputIntent is opened here and stays open to the end, so Cutters and every
            ' colour section below become its children. The final two WriteEndElement calls close
            ' it and then Strip.
            writer.WriteStartElement ("UseOutputIntent")
            writer.WriteStartElement ("Cutters")
            ' Each cutter flag is saved as the Boolean's text, True or False, with K1 to K12
            ' matching OptionCheckBox1 to OptionCheckBox12.
            writer.WriteElementString ("K1", Me.OptionCheckBox1.Checked.ToString)
            writer.WriteElementString ("K2", Me.OptionCheckBox2.Checked.ToString)
            writer.WriteElementString ("K3", Me.OptionCheckBox3.Checked.ToString)
            writer.WriteElementString ("K4", Me.OptionCheckBox4.Checked.ToString)
            writer.WriteElementString ("K5", Me.OptionCheckBox5.Checked.ToString)
            writer.WriteElementString ("K6", Me.OptionCheckBox6.Checked.ToString)
            writer.WriteElementString ("K7", Me.OptionCheckBox7.Checked.ToString)
            writer.WriteElementString ("K8", Me.OptionCheckBox8.Checked.ToString)
            writer.WriteElementString ("K9", Me.OptionCheckBox9.Checked.ToString)
            writer.WriteElementString ("K10", Me.OptionCheckBox10.Checked.ToString)
            writer.WriteElementString ("K11", Me.OptionCheckBox11.Checked.ToString)
            writer.WriteElementString ("K12", Me.OptionCheckBox12.Checked.ToString)
            writer.WriteEndElement ()

            writer.WriteStartElement ("Color")
            ' Each entry holds the cell colour's ToString text. The Custom sections below test
            ' that same text for "cmyk" or "custom" to decide what extra data to write.
            writer.WriteElementString ("K1", Me.CellColors (0).ToString)
            writer.WriteElementString ("K2", Me.CellColors (1).ToString)
            writer.WriteElementString ("K3", Me.CellColors (2).ToString)
            writer.WriteElementString ("K4", Me.CellColors (3).ToString)
            writer.WriteElementString ("K5", Me.CellColors (4).ToString)
            writer.WriteElementString ("K6", Me.CellColors (5).ToString)
            writer.WriteElementString ("K7", Me.CellColors (6).ToString)
            writer.WriteElementString ("K8", Me.CellColors (7).ToString)
            writer.WriteElementString ("K9", Me.CellColors (8).ToString)
            writer.WriteElementString ("K10", Me.CellColors (9).ToString)
            writer.WriteElementString ("K11", Me.CellColors (10).ToString)
            writer.WriteElementString ("K12", Me.CellColors (11).ToString)
            writer.WriteEndElement ()

            writer.WriteStartElement ("AlternateColor")
            writer.WriteElementString ("K1", Me.LowerCellColors (0).ToString)
            writer.WriteElementString ("K2", Me.LowerCellColors (1).ToString)
            writer.WriteElementString ("K3", Me.LowerCellColors (2).ToString)
            writer.WriteElementString ("K4", Me.LowerCellColors (3).ToString)
            writer.WriteElementString ("K5", Me.LowerCellColors (4).ToString)
            writer.WriteElementString ("K6", Me.LowerCellColors (5).ToString)
            writer.WriteElementString ("K7", Me.LowerCellColors (6).ToString)
            writer.WriteElementString ("K8", Me.LowerCellColors (7).ToString)
            writer.WriteElementString ("K9", Me.LowerCellColors (8).ToString)
            writer.WriteElementString ("K10", Me.LowerCellColors (9).ToString)
            writer.WriteElementString ("K11", Me.LowerCellColors (10).ToString)
            writer.WriteElementString ("K12", Me.LowerCellColors (11).ToString)
            writer.WriteEndElement ()

            'C
            writer.WriteStartElement ("CustomColor")
            ' Indexes 0 to 11 cover the twelve cells, and the element names SK0 to SK11 are
            ' zero-based, unlike K1 to K12 above. A cell gets an element only when its colour text
            ' is cmyk or custom, so these lists can skip indexes.
            Dim K As Integer = 0
            While K <= 11
                ' For a cmyk cell, cyan is taken from the upper spot ink's alternate colour, not
                ' from the cell colour itself.
                If Me.CellColors (K).ToString.ToLower = "cmyk" Then
                    ' Components are scaled by 100 and rounded by CInt, which rounds halves to
                    ' even: 0.456 becomes 46 and 0.125 becomes 12. The Integer is passed where a
                    ' string is expected and is converted implicitly.
                    Dim h As Integer = CInt (Me._upperSpotInks (K).AlternateColor.C*100)
                    writer.WriteElementString ("SK" + K.ToString, h)
                End If
                ' A custom cell must hold a CmykColor, because DirectCast throws
                ' InvalidCastException for any other type.
                If Me.CellColors (K).ToString.ToLower = "custom" Then
                    Dim h As Integer = CInt (DirectCast (Me.CellColors (K), CmykColor).C*100)
                    writer.WriteElementString ("SK" + K.ToString, h)
                End If
                K += 1
            End While
            writer.WriteEndElement ()

            ' Lower cells repeat the cyan logic against LowerCellColors and _lowerSpotInks, under
            ' a separate element.
            writer.WriteStartElement ("AlternateCustomColor")
            K = 0
            While K <= 11
                If Me.LowerCellColors (K).ToString.ToLower = "cmyk" Then
                    Dim h As Integer = CInt (Me._lowerSpotInks (K).AlternateColor.C*100)
                    writer.WriteElementString ("SK" + K.ToString, h)
                End If
                If Me.LowerCellColors (K).ToString.ToLower = "custom" Then
                    Dim h As Integer = CInt (DirectCast (Me.LowerCellColors (K), CmykColor).C*100)
                    writer.WriteElementString ("SK" + K.ToString, h)
                End If
                K += 1
            End While
            writer.WriteEndElement ()

            'M
            writer.WriteStartElement ("CustomColorM")
            ' The magenta pair, and the yellow and black pairs after it, repeat the cyan loops
            ' with only the component changed. Each pair writes its own upper and lower element.
            K = 0
            While K <= 11
                If Me.CellColors (K).ToString.ToLower = "cmyk" Then
                    Dim h As Integer = CInt (Me._upperSpotInks (K).AlternateColor.M*100)
                    writer.WriteElementString ("SK" + K.ToString, h)
                End If
                If Me.CellColors (K).ToString.ToLower = "custom" Then
                    Dim h As Integer = CInt (DirectCast (Me.CellColors (K), CmykColor).M*100)
                    writer.WriteElementString ("SK" + K.ToString, h)
                End If
                K += 1
            End While
            writer.WriteEndElement ()

            writer.WriteStartElement ("AlternateCustomColorM")
            K = 0
            While K <= 11
                If Me.LowerCellColors (K).ToString.ToLower = "cmyk" Then
                    Dim h As Integer = CInt (Me._lowerSpotInks (K).AlternateColor.M*100)
                    writer.WriteElementString ("SK" + K.ToString, h)
                End If
                If Me.LowerCellColors (K).ToString.ToLower = "custom" Then
                    Dim h As Integer = CInt (DirectCast (Me.LowerCellColors (K), CmykColor).M*100)
                    writer.WriteElementString ("SK" + K.ToString, h)
                End If
                K += 1
            End While
            writer.WriteEndElement ()

            'Y
            writer.WriteStartElement ("CustomColorY")
            ' Yellow for upper cells: a cmyk cell reads its spot ink's alternate colour and a
            ' custom cell reads its own CmykColor.
            K = 0
            While K <= 11
                If Me.CellColors (K).ToString.ToLower = "cmyk" Then
                    Dim h As Integer = CInt (Me._upperSpotInks (K).AlternateColor.Y*100)
                    writer.WriteElementString ("SK" + K.ToString, h)
                End If
                If Me.CellColors (K).ToString.ToLower = "custom" Then
                    Dim h As Integer = CInt (DirectCast (Me.CellColors (K), CmykColor).Y*100)
                    writer.WriteElementString ("SK" + K.ToString, h)
                End If
                K += 1
            End While
            writer.WriteEndElement ()

            writer.WriteStartElement ("AlternateCustomColorY")
            K = 0
            While K <= 11
                If Me.LowerCellColors (K).ToString.ToLower = "cmyk" Then
                    Dim h As Integer = CInt (Me._lowerSpotInks (K).AlternateColor.Y*100)
                    writer.WriteElementString ("SK" + K.ToString, h)
                End If
                If Me.LowerCellColors (K).ToString.ToLower = "custom" Then
                    Dim h As Integer = CInt (DirectCast (Me.LowerCellColors (K), CmykColor).Y*100)
                    writer.WriteElementString ("SK" + K.ToString, h)
                End If
                K += 1
            End While
            writer.WriteEndElement ()

            'K
            writer.WriteStartElement ("CustomColorK")
            K = 0
            While K <= 11
                If Me.CellColors (K).ToString.ToLower = "cmyk" Then
                    Dim h As Integer = CInt (Me._upperSpotInks (K).AlternateColor.K*100)
                    writer.WriteElementString ("SK" + K.ToString, h)
                End If
                If Me.CellColors (K).ToString.ToLower = "custom" Then
                    Dim h As Integer = CInt (DirectCast (Me.CellColors (K), CmykColor).K*100)
                    writer.WriteElementString ("SK" + K.ToString, h)
                End If
                K += 1
            End While
            writer.WriteEndElement ()

            ' Black for lower cells completes the four components; a reader needs all eight
            ' sections to rebuild a custom or cmyk colour.
            writer.WriteStartElement ("AlternateCustomColorK")
            K = 0
            While K <= 11
                If Me.LowerCellColors (K).ToString.ToLower = "cmyk" Then
                    Dim h As Integer = CInt (Me._lowerSpotInks (K).AlternateColor.K*100)
                    writer.WriteElementString ("SK" + K.ToString, h)
                End If
                If Me.LowerCellColors (K).ToString.ToLower = "custom" Then
                    Dim h As Integer = CInt (DirectCast (Me.LowerCellColors (K), CmykColor).K*100)
                    writer.WriteElementString ("SK" + K.ToString, h)
                End If
                K += 1
            End While
            writer.WriteEndElement ()

            writer.WriteStartElement ("CustomSpotColor")

            ' CustomSpotColor
            K = 0
            ' Spot ink names are written for all twelve upper cells whatever their colour text, so
            ' every _upperSpotInks entry must be non-null or reading Name throws.
            While K <= 11
                Dim b As SpotColorInk = Me._upperSpotInks (K)
                writer.WriteElementString ("SK" + K.ToString, b.Name)
                K += 1
            End While

            writer.WriteEndElement ()

            writer.WriteStartElement ("AlternateCustomSpotColor")

            ' AlternateCustomSpotColor
            K = 0
            ' Lower spot ink names follow the same rule: all twelve _lowerSpotInks entries must be
            ' non-null.
            While K <= 11
                Dim c As SpotColorInk = Me._lowerSpotInks (K)
                writer.WriteElementString ("SK" + K.ToString, c.Name)
                K += 1
            End While

            writer.WriteEndElement ()

            ' Closes UseOutputIntent first and then the Strip root, matching the order in which
            ' they were opened.
            writer.WriteEndElement ()
            writer.WriteEndElement ()
        End Using
    End Sub

#End Region

End Class
End Namespace
