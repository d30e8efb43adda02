' Builds a bar of coloured patches from up to twelve slots and previews it twice: once as a single
' pattern of the ticked patches, and once as a strip that repeats that pattern for each zone. On
' load, the form fills in the tick state, colours and spot inks for each slot. It then sets
' default sizes with updates suppressed, and runs the length calculation, the pattern drawing and
' the strip drawing in that order. The tick and width handlers repeat that same order. The pattern
' is drawn into one ContentArea that the strip reuses, so the strip must always be drawn after the
' pattern. Saving copies the strip PDF held in memory to the chosen file, optionally with a .css
' file beside it.
Imports ceTe.DynamicPDF
Imports System.ComponentModel
Imports System.Math
Imports ceTe.DynamicPDF.PageElements
Imports System.IO
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Dodatkowe_GeneratorPaskow
    Inherits DevComponents.DotNetBar.Office2007Form
#If False Then ' repeats the declarations in Dodatkowe_GeneratorPaskow.ControlFields.Designer.vb
    Public WithEvents ViewerSekwencji As O2S.Components.PDFView4NET.PDFPageView
    Public WithEvents ViewerPaska As O2S.Components.PDFView4NET.PDFPageView
#End If


    Private Sub OnFormLoad(ByVal d As Object, ByVal e As EventArgs) Handles Me.Load
        ' The form stays invisible and the width handler is suppressed while defaults are filled
        ' in, so no redraw runs on half-set state; OnShown reveals the form.
        Cursor.Current = Cursors.WaitCursor
        Me.Opacity = 0.0
        Me._suppressUpdates = True
        ' Twelve patch slots, with the first four ticked by default, giving a default pattern of
        ' four patches.
        CheckedStates(0) = True
        CheckedStates(1) = True
        CheckedStates(2) = True
        CheckedStates(3) = True
        CheckedStates(4) = False
        CheckedStates(5) = False
        CheckedStates(6) = False
        CheckedStates(7) = False
        CheckedStates(8) = False
        CheckedStates(9) = False
        CheckedStates(10) = False
        CheckedStates(11) = False

        ' Upper-row defaults: slots 0 to 3 are solid cyan, magenta, yellow and black, and the rest
        ' are all-zero CMYK.
        CellColors(0) = New ceTe.DynamicPDF.CmykColor(1, 0, 0, 0)
        CellColors(1) = New ceTe.DynamicPDF.CmykColor(0, 1, 0, 0)
        CellColors(2) = New ceTe.DynamicPDF.CmykColor(0, 0, 1, 0)
        CellColors(3) = New ceTe.DynamicPDF.CmykColor(0, 0, 0, 1)
        CellColors(4) = New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0)
        CellColors(5) = New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0)
        CellColors(6) = New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0)
        CellColors(7) = New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0)
        CellColors(8) = New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0)
        CellColors(9) = New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0)
        CellColors(10) = New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0)
        CellColors(11) = New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0)

        ' Lower-row defaults are 30 % tints of the same four inks, drawn only when the lower row
        ' is switched on.
        LowerCellColors(0) = New ceTe.DynamicPDF.CmykColor(0.3, 0, 0, 0)
        LowerCellColors(1) = New ceTe.DynamicPDF.CmykColor(0, 0.3, 0, 0)
        LowerCellColors(2) = New ceTe.DynamicPDF.CmykColor(0, 0, 0.3, 0)
        LowerCellColors(3) = New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0.3)
        LowerCellColors(4) = New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0)
        LowerCellColors(5) = New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0)
        LowerCellColors(6) = New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0)
        LowerCellColors(7) = New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0)
        LowerCellColors(8) = New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0)
        LowerCellColors(9) = New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0)
        LowerCellColors(10) = New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0)
        LowerCellColors(11) = New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0)

        ' Every slot starts with the same spot ink; in this file the inks only supply the names
        ' shown in tooltips for spot-coloured patches.
        _upperSpotInks(0) = ImpositionState.CutMarkInk
        _upperSpotInks(1) = ImpositionState.CutMarkInk
        _upperSpotInks(2) = ImpositionState.CutMarkInk
        _upperSpotInks(3) = ImpositionState.CutMarkInk
        _upperSpotInks(4) = ImpositionState.CutMarkInk
        _upperSpotInks(5) = ImpositionState.CutMarkInk
        _upperSpotInks(6) = ImpositionState.CutMarkInk
        _upperSpotInks(7) = ImpositionState.CutMarkInk
        _upperSpotInks(8) = ImpositionState.CutMarkInk
        _upperSpotInks(9) = ImpositionState.CutMarkInk
        _upperSpotInks(10) = ImpositionState.CutMarkInk
        _upperSpotInks(11) = ImpositionState.CutMarkInk


        _lowerSpotInks(0) = ImpositionState.CutMarkInk
        _lowerSpotInks(1) = ImpositionState.CutMarkInk
        _lowerSpotInks(2) = ImpositionState.CutMarkInk
        _lowerSpotInks(3) = ImpositionState.CutMarkInk
        _lowerSpotInks(4) = ImpositionState.CutMarkInk
        _lowerSpotInks(5) = ImpositionState.CutMarkInk
        _lowerSpotInks(6) = ImpositionState.CutMarkInk
        _lowerSpotInks(7) = ImpositionState.CutMarkInk
        _lowerSpotInks(8) = ImpositionState.CutMarkInk
        _lowerSpotInks(9) = ImpositionState.CutMarkInk
        _lowerSpotInks(10) = ImpositionState.CutMarkInk
        _lowerSpotInks(11) = ImpositionState.CutMarkInk

        SettingsExporter.ApplyColorScheme(Me)

        Dim poz_y As Point = My.Forms.Form_Glowna.Location
        Dim poz_x As Integer

        ' Places the form against the right edge of the main form with a 54-pixel margin, e.g. a
        ' main form at X 100 and 1200 wide, with this form 400 wide, gives X 846; the next
        ' statement centres it vertically.
        poz_x = poz_y.X + My.Forms.Form_Glowna.Width - Me.Width - 54

        poz_y = My.Forms.Form_Glowna.Location
        Me.Location = New Point(poz_x, poz_y.Y + (My.Forms.Form_Glowna.Height - Me.Height) / 2)

        Me.btn_ZapiszPasekDefiniowany.Checked = False
        Me.btn_OtworzPasekDefiniowany.Checked = False

        ' Default sizes in page units: GapWidth is the patch height and OffsetX the patch width;
        ' the boxes show them converted by SettingsExporter.ScaleFactor.
        Me.GapWidth = 14.173
        Me.GapHeight = 14.173
        Me.OffsetX = 23.031
        ' Setting the box raises ValueChanged, but the width handler returns at once while
        ' _suppressUpdates is True.
        Me.nud_PaskiSzerokoscKostki.Value = OffsetX * SettingsExporter.ScaleFactor
        Me.nud_PaskiWysokoscKostki.Value = GapWidth * SettingsExporter.ScaleFactor
        ' The strip preview repeats the pattern this many times, and the total bar length is
        ' multiplied by it.
        Me.nud_PaskiIloscStref.Value = 21

        ' With the lower row off, the pattern is one row, GapWidth tall.
        Me.sb_PaskiRysujDolne.Value = False

        Me._suppressUpdates = False

        ' Order matters: the length calculation sets Me.ScaleFactor to the pattern width, which
        ' becomes the pattern page width, and the pattern drawing builds ContentAreaElement, which
        ' the strip drawing then tiles.
        ObliczDlugoscPaska_definiowanego()

        RysujPodgladKostekDefiniowanych()
        RysujPodgladPaskaDefiniowanego()

        ' Both texts are declared outside the loop, so a slot whose colour matches neither test
        ' keeps the previous slot's text.
        Dim _tooltipy_Nazwa As String = ""
        Dim _tooltipy_Udzial As String = ""

        For i As Integer = 0 To 11
            ' A spot colour is shown as its ink name and tint percentage, e.g. a tint of 0.5 shows
            ' as 50 %.
            If TypeOf CellColors(i) Is SpotColor Then
                Dim spot As SpotColor = CellColors(i)
                _tooltipy_Nazwa = _upperSpotInks(i).Name & " - udział: " & (spot.Tint * 100) & " %"
            End If

            ' A colour whose lower-cased ToString equals "cmyk" is read as a CmykColor and shown
            ' as four percentages, e.g. default slot 0 gives C: 100, M: 0, Y: 0, K: 0.
            If CellColors(i).ToString.ToLower = "cmyk" Then
                Dim color4 As CmykColor = CellColors(i)
                _tooltipy_Nazwa = "C: " & (color4.C * 100) & ", M: " & (color4.M * 100) & ", Y: " & (color4.Y * 100) & ", K: " & (color4.K * 100)
            End If

            If TypeOf LowerCellColors(i) Is SpotColor Then
                Dim spot As SpotColor = LowerCellColors(i)
                _tooltipy_Udzial = _lowerSpotInks(i).Name & " - udział: " & (spot.Tint * 100) & " %"
            End If

            If LowerCellColors(i).ToString.ToLower = "cmyk" Then
                Dim color4 As CmykColor = LowerCellColors(i)
                _tooltipy_Udzial = "C: " & (color4.C * 100) & ", M: " & (color4.M * 100) & ", Y: " & (color4.Y * 100) & ", K: " & (color4.K * 100)
            End If

            ' The combined upper and lower text for slot i goes to the tooltip of check box i + 1.
            If i = 0 Then
                ToolTip.SetToolTip(OptionCheckBox1, _tooltipy_Nazwa & " - Udzial: " & _tooltipy_Udzial)
            End If

            If i = 1 Then
                ToolTip.SetToolTip(OptionCheckBox2, _tooltipy_Nazwa & " - Udzial: " & _tooltipy_Udzial)
            End If

            If i = 2 Then
                ToolTip.SetToolTip(OptionCheckBox3, _tooltipy_Nazwa & " - Udzial: " & _tooltipy_Udzial)
            End If

            If i = 3 Then
                ToolTip.SetToolTip(OptionCheckBox4, _tooltipy_Nazwa & " - Udzial: " & _tooltipy_Udzial)
            End If

            If i = 4 Then
                ToolTip.SetToolTip(OptionCheckBox5, _tooltipy_Nazwa & " - Udzial: " & _tooltipy_Udzial)
            End If

            If i = 5 Then
                ToolTip.SetToolTip(OptionCheckBox6, _tooltipy_Nazwa & " - Udzial: " & _tooltipy_Udzial)
            End If

            If i = 6 Then
                ToolTip.SetToolTip(OptionCheckBox7, _tooltipy_Nazwa & " - Udzial: " & _tooltipy_Udzial)
            End If

            If i = 7 Then
                ToolTip.SetToolTip(OptionCheckBox8, _tooltipy_Nazwa & " - Udzial: " & _tooltipy_Udzial)
            End If

            If i = 8 Then
                ToolTip.SetToolTip(OptionCheckBox9, _tooltipy_Nazwa & " - Udzial: " & _tooltipy_Udzial)
            End If

            If i = 9 Then
                ToolTip.SetToolTip(OptionCheckBox10, _tooltipy_Nazwa & " - Udzial: " & _tooltipy_Udzial)
            End If

            If i = 10 Then
                ToolTip.SetToolTip(OptionCheckBox11, _tooltipy_Nazwa & " - Udzial: " & _tooltipy_Udzial)
            End If

            If i = 11 Then
                ToolTip.SetToolTip(OptionCheckBox12, _tooltipy_Nazwa & " - Udzial: " & _tooltipy_Udzial)
            End If
        Next

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Recomputes one pattern's length as OffsetX times the number of ticked patches, e.g. four
    ''' patches at 23.031 give 92.124, and lists the ticked patch indices in order in
    ''' ImpositionState.ColorBarPatchIndices.
    ''' </summary>
    Public Sub ObliczDlugoscPaska_definiowanego()
        ' Me.ScaleFactor here is the form's pattern width, not SettingsExporter.ScaleFactor; it
        ' and SpreadIndex are reset because both are accumulated below.
        Me.ScaleFactor = 0
        ImpositionState.SpreadIndex = 0
        If CheckedStates(0) = True Then Me.ScaleFactor += Me.OffsetX
        If CheckedStates(1) = True Then Me.ScaleFactor += Me.OffsetX
        If CheckedStates(2) = True Then Me.ScaleFactor += Me.OffsetX
        If CheckedStates(3) = True Then Me.ScaleFactor += Me.OffsetX
        If CheckedStates(4) = True Then Me.ScaleFactor += Me.OffsetX
        If CheckedStates(5) = True Then Me.ScaleFactor += Me.OffsetX
        If CheckedStates(6) = True Then Me.ScaleFactor += Me.OffsetX
        If CheckedStates(7) = True Then Me.ScaleFactor += Me.OffsetX
        If CheckedStates(8) = True Then Me.ScaleFactor += Me.OffsetX
        If CheckedStates(9) = True Then Me.ScaleFactor += Me.OffsetX
        If CheckedStates(10) = True Then Me.ScaleFactor += Me.OffsetX
        If CheckedStates(11) = True Then Me.ScaleFactor += Me.OffsetX
        ' w oparciu o tylko wybrane kostki
        If CheckedStates(0) = True Then ImpositionState.SpreadIndex += 1
        If CheckedStates(1) = True Then ImpositionState.SpreadIndex += 1
        If CheckedStates(2) = True Then ImpositionState.SpreadIndex += 1
        If CheckedStates(3) = True Then ImpositionState.SpreadIndex += 1
        If CheckedStates(4) = True Then ImpositionState.SpreadIndex += 1
        If CheckedStates(5) = True Then ImpositionState.SpreadIndex += 1
        If CheckedStates(6) = True Then ImpositionState.SpreadIndex += 1
        If CheckedStates(7) = True Then ImpositionState.SpreadIndex += 1
        If CheckedStates(8) = True Then ImpositionState.SpreadIndex += 1
        If CheckedStates(9) = True Then ImpositionState.SpreadIndex += 1
        If CheckedStates(10) = True Then ImpositionState.SpreadIndex += 1
        If CheckedStates(11) = True Then ImpositionState.SpreadIndex += 1
        ' ReDim takes an upper bound, so with four ticked patches the array gets five slots and
        ' the last keeps 0.
        ReDim ImpositionState.ColorBarPatchIndices(ImpositionState.SpreadIndex)

        ' SpreadIndex now holds the count and is reused from zero as the write position, so
        ' ColorBarPatchIndices gets the ticked indices, e.g. 0, 1, 2, 3.
        ImpositionState.SpreadIndex = 0
        For i As Integer = 0 To 11
            If CheckedStates(i) = True Then
                ImpositionState.ColorBarPatchIndices(ImpositionState.SpreadIndex) = i
                ImpositionState.SpreadIndex += 1
            End If
        Next

        ' The first assignment is overwritten at once; the stored length is zones times pattern
        ' width, e.g. 21 × 92.124 = 1934.604.
        ImpositionState.ColorBarLengthMm = ScaleFactor
        ImpositionState.ColorBarLengthMm = nud_PaskiIloscStref.Value * ScaleFactor

        ' The label shows both lengths converted by SettingsExporter.ScaleFactor, the full length
        ' to one decimal place and the single pattern to two.
        Me.gp_Programowy.Text = "Długość rozwinięcia paska: " & Round(ImpositionState.ColorBarLengthMm * SettingsExporter.ScaleFactor, 1) & " mm / Pasek: " & Round(ScaleFactor * SettingsExporter.ScaleFactor, 2)
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Lays ContentAreaElement side by side once per zone on one wide page, renders it to a new
    ''' SecondPdfStream and loads that into StripPdfDocument for ViewerPaska. It relies on
    ''' RysujPodgladKostekDefiniowanych having built ContentAreaElement first, and the stream it
    ''' leaves behind is what OnSaveClick writes to disk.
    ''' </summary>
    Public Sub RysujPodgladPaskaDefiniowanego()
        Cursor.Current = Cursors.WaitCursor
        Me.SecondaryDocument = New Document
        Me.SecondPdfStream = New MemoryStream
        ' Page width is pattern width times zones, e.g. 92.124 × 21 = 1934.604; the height is the
        ' pattern height, which covers one or two rows.
        Me.SecondPage = New Page(Me.ContentAreaElement.Width * nud_PaskiIloscStref.Value, Me.ContentAreaElement.Height, 0)
        Dim cax As Single = 0
        For i As Integer = 1 To nud_PaskiIloscStref.Value
            ' Each wrapper sits at cax, which advances by one pattern width per zone, and every
            ' wrapper holds the same ContentAreaElement instance, so all zones show the same
            ' pattern.
            Dim caPasek As ContentArea = New ContentArea(cax, 0, Me.ContentAreaElement.Width, Me.ContentAreaElement.Height)
            caPasek.Add(Me.ContentAreaElement)
            Me.SecondPage.Elements.Add(caPasek)
            cax += Me.ContentAreaElement.Width
        Next

        Me.SecondaryDocument.Pages.Add(SecondPage)
        ' The document is drawn into memory and the viewer loads from that stream, so nothing is
        ' written to disk here.
        SecondaryDocument.Draw(Me.SecondPdfStream)
        StripPdfDocument.Load(Me.SecondPdfStream)

        ViewerPaska.Visible = True
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds one pattern: each ticked slot, in index order, becomes an OffsetX-wide rectangle laid
    ''' left to right, with an optional lower row beneath. The result is kept in ContentAreaElement
    ''' for the strip and rendered to a new PdfStream for SequencePdfDocument and ViewerSekwencji.
    ''' </summary>
    Public Sub RysujPodgladKostekDefiniowanych()
        Cursor.Current = Cursors.WaitCursor
        Me.MainDocument = New Document
        Me.PdfStream = New MemoryStream
        ' With no ticked patches or a zero patch width the width is 0, so 1 is used instead to
        ' give the page a width.
        If Me.ScaleFactor = 0 Then Me.ScaleFactor = 1
        ' The height is reset from GapWidth on every draw and doubled when the lower row is on,
        ' e.g. 14.173 becomes 28.346.
        Me.GapHeight = Me.GapWidth
        If Me.sb_PaskiRysujDolne.Value = True Then Me.GapHeight = Me.GapWidth * 2
        Me.FirstPage = New Page(Me.ScaleFactor, Me.GapHeight, 0)
        Me.ContentAreaElement = New ContentArea(0, 0, FirstPage.Dimensions.Width, FirstPage.Dimensions.Height)
        Dim poz As Single = 0

        For i As Integer = 0 To 11
            If CheckedStates(i) = True Then
                ' The upper patch spans y 0 to GapWidth, and the lower one starts at y GapWidth,
                ' directly below it.
                Me.ContentAreaElement.Add(New Rectangle(poz, 0, Me.OffsetX, Me.GapWidth, 0, Me.CellColors(i)))
                If Me.sb_PaskiRysujDolne.Value = True Then
                    Me.ContentAreaElement.Add(New Rectangle(poz, GapWidth, Me.OffsetX, Me.GapWidth, 0, Me.LowerCellColors(i)))
                End If

                ' x advances only for ticked slots, so unticked slots leave no gap, e.g. ticks 0,
                ' 1 and 3 place slot 3 at 2 × OffsetX.
                poz += Me.OffsetX
            End If
        Next

        ' With no patches, the pattern viewer keeps its previous document, but ContentAreaElement
        ' is still the new empty area that the strip drawing tiles.
        If ContentAreaElement.Count > 0 Then
            Me.ContentAreaElement.X = 0
            Me.ContentAreaElement.Y = 0
            Me.FirstPage.Elements.Add(ContentAreaElement)

            Me.MainDocument.Pages.Add(FirstPage)
            MainDocument.Draw(Me.PdfStream)
            SequencePdfDocument.Load(Me.PdfStream)
            ViewerSekwencji.Visible = True
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' All twelve check boxes share this handler, and it does nothing while
    ''' SettingsExporter.IsLoading is set. Box 1 is forced ticked, so slot 0 is always in the
    ''' pattern; forcing it raises CheckedChanged again, which re-enters this handler before the
    ''' outer call continues.
    ''' </summary>
    Private Sub OnCellCheckChanged(ByVal d As Object, ByVal e As EventArgs) Handles OptionCheckBox9.CheckedChanged, OptionCheckBox8.CheckedChanged, OptionCheckBox7.CheckedChanged, OptionCheckBox12.CheckedChanged, OptionCheckBox11.CheckedChanged, OptionCheckBox10.CheckedChanged, OptionCheckBox3.CheckedChanged, OptionCheckBox2.CheckedChanged, OptionCheckBox1.CheckedChanged, OptionCheckBox6.CheckedChanged, OptionCheckBox5.CheckedChanged, OptionCheckBox4.CheckedChanged
        If Not SettingsExporter.IsLoading = True Then
            If OptionCheckBox1.Checked = False Then OptionCheckBox1.Checked = True
            CheckedStates(0) = OptionCheckBox1.Checked
            CheckedStates(1) = OptionCheckBox2.Checked
            CheckedStates(2) = OptionCheckBox3.Checked
            CheckedStates(3) = OptionCheckBox4.Checked

            CheckedStates(4) = OptionCheckBox5.Checked
            CheckedStates(5) = OptionCheckBox6.Checked
            CheckedStates(6) = OptionCheckBox7.Checked
            CheckedStates(7) = OptionCheckBox8.Checked

            CheckedStates(8) = OptionCheckBox9.Checked
            CheckedStates(9) = OptionCheckBox10.Checked
            CheckedStates(10) = OptionCheckBox11.Checked
            CheckedStates(11) = OptionCheckBox12.Checked
            ' Same order as on load: length first, then pattern, then strip.
            ObliczDlugoscPaska_definiowanego()
            RysujPodgladKostekDefiniowanych()
            RysujPodgladPaskaDefiniowanego()
        End If
    End Sub

    Private Sub OnSaveClick(ByVal d As Object, ByVal e As EventArgs) Handles btn_OK.Click
        Me.SaveFileDialogPDF.OverwritePrompt = False
        If Me.SaveFileDialogPDF.ShowDialog() = DialogResult.OK Then
            ' The flag starts True, and the loop jumps to wyjscie whenever TryPrepareOutputFile
            ' fails and leaves the flag True. It retries only when the call fails but has cleared
            ' the flag, and the file is written only if the flag is False after the loop.
            ImpositionState.IsOutputFileLocked = True
            While ImpositionState.TryPrepareOutputFile(Me.SaveFileDialogPDF.FileName) = False
                If ImpositionState.IsOutputFileLocked = True Then GoTo wyjscie
            End While

            If ImpositionState.IsOutputFileLocked = False Then
                Try
                    ' FileMode.Create replaces any existing file, and the content is the strip PDF
                    ' from the last redraw, copied from memory.
                    Using fsfFileStream As FileStream = New FileStream(Me.SaveFileDialogPDF.FileName, FileMode.Create)
                        SecondPdfStream.Seek(0, SeekOrigin.Begin)
                        SecondPdfStream.WriteTo(fsfFileStream)
                    End Using
                    ' The stream stays open once written, so it can be saved again; a redraw of
                    ' the strip preview replaces it.
                    ' Set only after the PDF has been written, so a failed write leaves the
                    ' previous path.
                    NewStripFilePath = SaveFileDialogPDF.FileName
                    ' The sidecar goes beside the PDF with the same base name, e.g. pasek.pdf
                    ' gives pasek.css.
                    If ZapiszPlikCSS.Checked = True Then
                        ZapiszPasekCCS(System.IO.Path.Combine(System.IO.Path.GetDirectoryName(SaveFileDialogPDF.FileName), System.IO.Path.GetFileNameWithoutExtension(SaveFileDialogPDF.FileName) & ".css"))
                    End If
                Catch ex As Exception
                    ' A failure while writing either file is shown as a warning dialog, and the
                    ' form stays open.
                    SettingsExporter.ShowMessageDialog(ex.Message, My.Resources.ResourceStrings.txtOstrzezenie, "", "", "", "!"c, False)
                End Try
            End If
        End If
' Jump target for leaving without writing when the output file stays locked.
wyjscie:
    End Sub

    Private Sub OnCloseClick(ByVal d As Object, ByVal e As EventArgs) Handles btn_Anuluj.Click
        Me.Close()
    End Sub

    Private Sub OnShown(ByVal d As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Reveals the form hidden during load; WinForms caps Opacity at 1, so 100 means fully
        ' opaque.
        Me.Opacity = 100
    End Sub

    ''' <summary>
    ''' Converts the box value back to page units with SettingsExporter.UnitScale and redraws in the
    ''' usual order, or does nothing while load has _suppressUpdates set. The box is disabled during
    ''' the redraw so it takes no input until the previews are rebuilt.
    ''' </summary>
    Private Sub OnCellWidthChanged(ByVal d As Object, ByVal e As EventArgs) Handles nud_PaskiSzerokoscKostki.ValueChanged
        If Me._suppressUpdates = False Then
            Me.OffsetX = Me.nud_PaskiSzerokoscKostki.Value * SettingsExporter.UnitScale
            nud_PaskiSzerokoscKostki.Enabled = False
            Me.ObliczDlugoscPaska_definiowanego()
            Me.RysujPodgladKostekDefiniowanych()
            Me.RysujPodgladPaskaDefiniowanego()
            nud_PaskiSzerokoscKostki.Enabled = True
        End If
    End Sub

End Class
End Namespace
