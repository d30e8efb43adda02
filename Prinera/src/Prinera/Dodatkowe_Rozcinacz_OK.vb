' Splits each selected page of a PDF into a grid of rows by columns, saving every piece as its own
' single-page PDF beside the source file. Opening a file converts it to PDF and stores the path in
' Mk, and the cut button validates settings and fills MyArray with page flags before calling
' Rozetnij. Rozetnij crops one imported page per piece, widens pieces by an optional overlap
' strip, and may add seam marker lines and a row/column label in the colour held in
' KolorRozcinaczaXPDF. That colour is built on Load and rebuilt after the colour dialog. Escape
' sets MWp, which the page loop polls between pages so the user can abort.
Imports System.ComponentModel
Imports App.Geometry
Imports SettingsExport
Namespace Prinera
''' <summary>
''' Dialog form whose controls (part counts, overlap switches and sizes, page range) drive the
''' cutting performed in Rozetnij.
''' </summary>
Public Class Dodatkowe_Rozcinacz_OK
    ''' <summary>
    ''' Abort request flag: set by Escape in KeyDown, polled at the start of each page in Rozetnij,
    ''' and reset when the user declines to abort.
    ''' </summary>
    Private MWp As Boolean = False
    ''' <summary>
    ''' Set True after a successful file open and False when conversion returns an empty path.
    ''' </summary>
    Private XO As Boolean = False
    Private Mk As String
    Private ReadOnly Kod As Integer
    ''' <summary>
    ''' One flag per source page, indexed from 1; index 0 is unused. Rebuilt by the cut button
    ''' before every run.
    ''' </summary>
    Private MyArray() As Boolean = New Boolean(1) {}
    Private ReadOnly Pages As ceTe.DynamicPDF.Page
    Private Strona As ceTe.DynamicPDF.Page
    ''' <summary>
    ''' Reassigned for every piece; each piece imports page k of Mk afresh and clips it differently.
    ''' </summary>
    Private Page1 As ceTe.DynamicPDF.Merger.ImportedPageArea
    ''' <summary>
    ''' Spot colour settings for marks and labels; the tint is a percentage divided by 100 when the
    ''' colour is built.
    ''' </summary>
    Public zrSpot As Boolean = False
    Public zrSpotName As String = "Spot Color"
    Public zrSpotTinta As Byte = 0
    ''' <summary>
    ''' CMYK percentages (0–100) for the mark colour; the defaults yield CmykColor(0, 0, 0, 0.5).
    ''' </summary>
    Public _cyan As Integer = 0
    Public _magenta As Integer = 0
    Public _yellow As Integer = 0
    Public _black As Integer = 50
    ''' <summary>
    ''' Stays Nothing until Load builds it from the colour fields above.
    ''' </summary>
    Private KolorRozcinaczaXPDF As ceTe.DynamicPDF.Color = Nothing
    ''' <summary>
    ''' Returns the text after the last comma, or the whole string when it has no comma; "a,b,c"
    ''' gives "c".
    ''' </summary>
    Public Function Prawy_przecinek(ByVal txt As String) As String
        Dim wynik As String() = txt.Split(","c)
        Return wynik(wynik.GetUpperBound(0))
    End Function
    ''' <summary>
    ''' Checks run in order and the first failure shows a message and stops: no file, a 1×1 grid,
    ''' and an empty or malformed page range.
    ''' </summary>
    Private Sub Button_Rozetnij_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Rozetnij.Click
        If Mk = "" Then
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtWybierz_plik_do_przetworzenia, My.Resources.ResourceStrings.txtKomunikat, "OK", "", "", "!"c, False)
            Exit Sub
        End If
        If czesci_w_kolumnach.Value = 1 And czesci_w_wierszach.Value = 1 Then
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtRozcinanie_bez_sensu, My.Resources.ResourceStrings.txtKomunikat, "OK", "", "", "i"c, False)
            Exit Sub
        End If
        If SB_ZakresStron.Value = True Then
            If TextBox_Zakres.Text.Length = 0 Then
                SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPodaj_numery_stron_do_przetworzenia, My.Resources.ResourceStrings.txtKomunikat, "OK", "", "", "?"c, False)
                Exit Sub
            End If
            ' Accepts only digits, commas, hyphens and spaces; the first other character is shown
            ' in the error message. Range structure is checked later by ParsePageRange.
            For lp As Integer = 1 To TextBox_Zakres.Text.Length
                If Mid(TextBox_Zakres.Text, lp, 1) = "0" Or Mid(TextBox_Zakres.Text, lp, 1) = "1" Or Mid(TextBox_Zakres.Text, lp, 1) = "2" Or Mid(TextBox_Zakres.Text, lp, 1) = "3" Or Mid(TextBox_Zakres.Text, lp, 1) = "4" Or Mid(TextBox_Zakres.Text, lp, 1) = "5" Or Mid(TextBox_Zakres.Text, lp, 1) = "6" Or Mid(TextBox_Zakres.Text, lp, 1) = "7" Or Mid(TextBox_Zakres.Text, lp, 1) = "8" Or Mid(TextBox_Zakres.Text, lp, 1) = "9" Or Mid(TextBox_Zakres.Text, lp, 1) = "," Or Mid(TextBox_Zakres.Text, lp, 1) = "-" Or Mid(TextBox_Zakres.Text, lp, 1) = " " Then
                Else
                    SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNiedozwolony_znak_w_definicji_zakresu & " " & Mid(TextBox_Zakres.Text, lp, 1), My.Resources.ResourceStrings.txtKomunikat, "OK", "", "", "!"c, False)
                    Exit Sub
                End If
            Next lp
        End If
        ' ReDim without Preserve clears the array, so every page not marked below stays False and
        ' is skipped in Rozetnij.
        ReDim MyArray(0)
        ' Size is page count + 1 so pages can be indexed 1..n directly.
        ReDim MyArray(CInt(ImpositionState.SourcePageCountText))
        If SB_ZakresStron.Value = False Then
            For i As Integer = 1 To CInt(ImpositionState.SourcePageCountText)
                MyArray(i) = True
            Next i
            Rozetnij()
        Else
            ' ParsePageRange marks the pages in the range; cutting runs only if it reports
            ' success.
            If SettingsExporter.ParsePageRange(TextBox_Zakres.Text, MyArray, CInt(ImpositionState.SourcePageCountText)) = True Then
                Rozetnij()
            End If
        End If
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' For each flagged page, every grid cell becomes a new Document with one Page, saved right
    ''' away, so a file is written per piece and nothing is held across pages.
    ''' </summary>
    Public Sub Rozetnij()
        '-- R o z c i n a m y
        MWp = False
        CP.Visible = True
        CP.Value = 1
        CP.Maximum = CInt(ImpositionState.SourcePageCountText)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        If Mk = "" Then Exit Sub
        Me.Refresh()
        ' DoEvents lets the Escape KeyDown handler run mid-loop; abort is only checked between
        ' pages, never between pieces.
        For k As Integer = 1 To CInt(ImpositionState.SourcePageCountText)
            System.Windows.Forms.Application.DoEvents()
            If MWp = True Then
                ' Returning OK (the "yes" button) stops the loop and hides the progress bar; any
                ' other answer clears MWp and continues.
                If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                    CP.Value = 0
                    CP.Visible = False
                    Exit Sub
                Else
                    MWp = False
                End If
            End If
            ' Sets SettingsExporter.CurrentPage to page k, whose CropBox gives the full page size
            ' the grid is cut from.
            SettingsExporter.TryMeasureFilePage(Mk, k, True)
            Dim Plik As String = Mk
            Dim stronaK As Integer = k
            Dim WidthK As Single = SettingsExporter.CurrentPage.CropBox.Width
            Dim HeightK As Single = SettingsExporter.CurrentPage.CropBox.Height
            ' Unflagged pages are only counted on the progress bar.
            If MyArray(k) = True Then
                Dim lewy_dodatek As Single = 0
                Dim prawy_dodatek As Single = 0
                Dim dodatek_gorny As Single = 0
                Dim dodatek_dolny As Single = 0
                Dim dodatek_KSZ As Single = 0
                ' The overlap goes on one side per axis: right unless SB_ZzLewej, bottom unless
                ' SB_ZzGornej. dodatek_KSZ is the amount added to the piece size.
                If sb_DodajZakladki.Value = True Then
                    If SB_ZzLewej.Value = False Then prawy_dodatek = II_Zakladka.Value
                    If SB_ZzGornej.Value = False Then dodatek_dolny = II_Zakladka.Value
                    If SB_ZzLewej.Value = True Then lewy_dodatek = II_Zakladka.Value
                    If SB_ZzGornej.Value = True Then dodatek_gorny = II_Zakladka.Value
                    dodatek_KSZ = II_Zakladka.Value
                End If
                ' An axis that is not split gets no overlap, so its clips match the page edges.
                If czesci_w_wierszach.Value = 1 Then dodatek_gorny = 0
                If czesci_w_wierszach.Value = 1 Then dodatek_dolny = 0
                If czesci_w_kolumnach.Value = 1 Then lewy_dodatek = 0
                If czesci_w_kolumnach.Value = 1 Then prawy_dodatek = 0
                For rows As Integer = 1 To czesci_w_wierszach.Value
                    For columns As Integer = 1 To czesci_w_kolumnach.Value
                        Dim doc As New ceTe.DynamicPDF.Document
                        ' Only split axes grow by the overlap. With 3 columns, 1 row, width 600
                        ' and overlap×UnitScale 15, each piece is 215 wide and keeps the full
                        ' height. No branch covers 1×1, which the cut button rejects beforehand.
                        If czesci_w_kolumnach.Value > 1 And czesci_w_wierszach.Value = 1 Then
                            Strona = New ceTe.DynamicPDF.Page(WidthK / czesci_w_kolumnach.Value + dodatek_KSZ * SettingsExporter.UnitScale, HeightK / czesci_w_wierszach.Value, 0)
                        End If
                        If czesci_w_kolumnach.Value = 1 And czesci_w_wierszach.Value > 1 Then
                            Strona = New ceTe.DynamicPDF.Page(WidthK / czesci_w_kolumnach.Value, HeightK / czesci_w_wierszach.Value + dodatek_KSZ * SettingsExporter.UnitScale, 0)
                        End If
                        If czesci_w_kolumnach.Value > 1 And czesci_w_wierszach.Value > 1 Then Strona = New ceTe.DynamicPDF.Page(WidthK / czesci_w_kolumnach.Value + dodatek_KSZ * SettingsExporter.UnitScale, HeightK / czesci_w_wierszach.Value + dodatek_KSZ * SettingsExporter.UnitScale, 0)
                        ' Imports the page at the origin and scale 1; the four clips below then
                        ' trim it down to this cell.
                        Page1 = New ceTe.DynamicPDF.Merger.ImportedPageArea(Mk, k, 0, 0, 1.0F)
                        ' Each clip is the span of the cells beyond this one, minus the overlap on
                        ' that side. With height 842, 2 rows and a bottom overlap of 14: row 1 has
                        ' ClipTop 0 and ClipBottom 421−14 = 407, leaving 435, which equals the
                        ' piece height 421+14.
                        Page1.Contents.ClipTop = ((rows - 1) * (HeightK / czesci_w_wierszach.Value)) - (dodatek_gorny * SettingsExporter.UnitScale)
                        Page1.Contents.ClipBottom = ((czesci_w_wierszach.Value - rows) * (HeightK / czesci_w_wierszach.Value)) - (dodatek_dolny * SettingsExporter.UnitScale)
                        Page1.Contents.ClipLeft = ((columns - 1) * (WidthK / czesci_w_kolumnach.Value)) - (lewy_dodatek * SettingsExporter.UnitScale)
                        Page1.Contents.ClipRight = ((czesci_w_kolumnach.Value - columns) * (WidthK / czesci_w_kolumnach.Value)) - (prawy_dodatek * SettingsExporter.UnitScale)
                        Strona.Elements.Add(Page1)
                        ' The label needs overlaps on; SB_Opis is enabled only when the overlap
                        ' value is at least 5 (Button_Blokady).
                        If SB_Opis.Value = True And sb_DodajZakladki.Value = True Then
                            Dim f1 As New ceTe.DynamicPDF.Text.OpenTypeFont("C:\WINDOWS\Fonts\arial.ttf") With {
                                .Embed = True
                            }
                            ' Label reads "<row abbrev>:<row> <rows> <column abbrev>:<column>
                            ' <columns>", e.g. row 1 of 2 and column 3 of 4 give "…:1 2 …:3 4".
                            Dim t As String = My.Resources.ResourceStrings.txt_skrotWiersz & ":" & CStr(rows) & " " & czesci_w_wierszach.Value & " " & My.Resources.ResourceStrings.txt_SkrotKolumna & ":" & CStr(columns) & " " & czesci_w_kolumnach.Value
                            Dim dlugosc As Integer = Len(t)
                            Dim przesuniecie_X As Single = 0
                            Dim przesuniecie_y As Single = 0
                            ' Placement depends on where the overlap strip lies; with a single row
                            ' the table origin moves to the page edge and, for a right-side strip,
                            ' the table is rotated 270° below.
                            If SB_ZzLewej.Value = True Then przesuniecie_X = (dodatek_KSZ + 1) * SettingsExporter.UnitScale
                            If czesci_w_wierszach.Value = 1 And SB_ZzLewej.Value = False Then przesuniecie_X = Strona.Dimensions.Width - 3.8 * SettingsExporter.UnitScale
                            If czesci_w_wierszach.Value = 1 And SB_ZzLewej.Value = False Then przesuniecie_y = Strona.Dimensions.Height
                            If czesci_w_wierszach.Value = 1 And SB_ZzLewej.Value = True Then przesuniecie_X = 0
                            If czesci_w_wierszach.Value = 1 And SB_ZzLewej.Value = True Then przesuniecie_y = Strona.Dimensions.Width
                            Dim Tabela As New ceTe.DynamicPDF.PageElements.Table2(przesuniecie_X, przesuniecie_y, 0, 0)
                            Tabela.Border.Width = 0
                            ' Rotation is used only for a single row with the overlap on the
                            ' right, so the text runs along the vertical strip.
                            If czesci_w_wierszach.Value = 1 And SB_ZzLewej.Value = False Then
                                Tabela.Angle = 270
                            Else
                                Tabela.Angle = 0
                            End If
                            ' Column width leaves out the overlap plus one unit.
                            Tabela.Columns.Add(Strona.Dimensions.Width - (dodatek_KSZ + 1) * SettingsExporter.UnitScale)
                            ' For a single row the table width and height are swapped to suit the
                            ' rotated or edge-placed layout.
                            If czesci_w_wierszach.Value = 1 Then
                                Tabela.Width = Strona.Dimensions.Height
                                Tabela.Height = Strona.Dimensions.Width
                            Else
                                Tabela.Width = Strona.Dimensions.Width
                                Tabela.Height = Strona.Dimensions.Height
                            End If
                            Dim r1 As ceTe.DynamicPDF.PageElements.Row2 = Tabela.Rows.Add()
                            If SB_ZzLewej.Value = False Then r1.CellDefault.Align = ceTe.DynamicPDF.TextAlign.Right Else r1.CellDefault.Align = ceTe.DynamicPDF.TextAlign.Left
                            If SB_ZzGornej.Value = False Then r1.CellDefault.VAlign = ceTe.DynamicPDF.VAlign.Bottom Else r1.CellDefault.VAlign = ceTe.DynamicPDF.VAlign.Top
                            ' Single-row cases override the alignment set by the two switches
                            ' above, so both end up top- and right-aligned.
                            If czesci_w_wierszach.Value = 1 And SB_ZzLewej.Value = False Then r1.CellDefault.VAlign = ceTe.DynamicPDF.VAlign.Top
                            If czesci_w_wierszach.Value = 1 And SB_ZzLewej.Value = False Then r1.CellDefault.Align = ceTe.DynamicPDF.TextAlign.Right
                            If czesci_w_wierszach.Value = 1 And SB_ZzLewej.Value = True Then r1.CellDefault.VAlign = ceTe.DynamicPDF.VAlign.Top
                            If czesci_w_wierszach.Value = 1 And SB_ZzLewej.Value = True Then r1.CellDefault.Align = ceTe.DynamicPDF.TextAlign.Right
                            r1.CellDefault.Padding = 0
                            r1.CellDefault.Border.Width = 0
                            r1.CellDefault.Border.LineStyle = ceTe.DynamicPDF.LineStyle.None
                            r1.Height = Strona.Dimensions.Height
                            ' Size 12 Arial, loaded from the Windows fonts folder and embedded, in
                            ' the mark colour.
                            r1.Cells.Add(t, f1, 12, KolorRozcinaczaXPDF, Nothing, 0)
                            Strona.Elements.Add(Tabela)
                        End If
                        ' Draws short seam markers, of II_DlugoscZnacznikaZakladki units, at both
                        ' ends of the line where the overlap strip begins, so the overlap can be
                        ' aligned when pieces are joined.
                        If II_DlugoscZnacznikaZakladki.Value > Decimal.Zero And sb_DodajZakladki.Value = True Then
                            Dim poziomAB As Single = 0
                            Dim pionAB As Single = 0
                            ' A vertical seam at x = width − overlap (right strip) or x = overlap
                            ' (left strip), with one tick from the top edge and one reaching the
                            ' bottom edge.
                            If SB_ZzLewej.Value = False And czesci_w_kolumnach.Value > 1 Then
                                poziomAB = Strona.Dimensions.Width - dodatek_KSZ * SettingsExporter.UnitScale
                                pionAB = 0
                                Strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(poziomAB, pionAB, poziomAB, pionAB + (II_DlugoscZnacznikaZakladki.Value * SettingsExporter.UnitScale), DI_GZZ.Value, KolorRozcinaczaXPDF))
                                poziomAB = Strona.Dimensions.Width - dodatek_KSZ * SettingsExporter.UnitScale
                                pionAB = Strona.Dimensions.Height - (II_DlugoscZnacznikaZakladki.Value * SettingsExporter.UnitScale)
                                Strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(poziomAB, pionAB, poziomAB, Strona.Dimensions.Height, DI_GZZ.Value, KolorRozcinaczaXPDF))
                            End If
                            If SB_ZzLewej.Value = True And czesci_w_kolumnach.Value > 1 Then
                                poziomAB = dodatek_KSZ * SettingsExporter.UnitScale
                                pionAB = 0
                                Strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(poziomAB, pionAB, poziomAB, pionAB + (II_DlugoscZnacznikaZakladki.Value * SettingsExporter.UnitScale), DI_GZZ.Value, KolorRozcinaczaXPDF))
                                poziomAB = dodatek_KSZ * SettingsExporter.UnitScale
                                pionAB = Strona.Dimensions.Height - (II_DlugoscZnacznikaZakladki.Value * SettingsExporter.UnitScale)
                                Strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(poziomAB, pionAB, poziomAB, Strona.Dimensions.Height, DI_GZZ.Value, KolorRozcinaczaXPDF))
                            End If
                            ' A horizontal seam at y = height − overlap or y = overlap, with one
                            ' tick from each side edge.
                            If SB_ZzGornej.Value = False And czesci_w_wierszach.Value > 1 Then
                                poziomAB = 0
                                pionAB = Strona.Dimensions.Height - (dodatek_KSZ * SettingsExporter.UnitScale)
                                Strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(poziomAB, pionAB, poziomAB + (II_DlugoscZnacznikaZakladki.Value * SettingsExporter.UnitScale), pionAB, DI_GZZ.Value, KolorRozcinaczaXPDF))
                                poziomAB = Strona.Dimensions.Width - (II_DlugoscZnacznikaZakladki.Value * SettingsExporter.UnitScale)
                                pionAB = Strona.Dimensions.Height - (dodatek_KSZ * SettingsExporter.UnitScale)
                                Strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(poziomAB, pionAB, Strona.Dimensions.Width, pionAB, DI_GZZ.Value, KolorRozcinaczaXPDF))
                            End If
                            If SB_ZzGornej.Value = True And czesci_w_wierszach.Value > 1 Then
                                poziomAB = 0
                                pionAB = dodatek_KSZ * SettingsExporter.UnitScale
                                Strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(poziomAB, pionAB, poziomAB + (II_DlugoscZnacznikaZakladki.Value * SettingsExporter.UnitScale), pionAB, DI_GZZ.Value, KolorRozcinaczaXPDF))
                                poziomAB = Strona.Dimensions.Width - (II_DlugoscZnacznikaZakladki.Value * SettingsExporter.UnitScale)
                                pionAB = dodatek_KSZ * SettingsExporter.UnitScale
                                Strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(poziomAB, pionAB, Strona.Dimensions.Width, pionAB, DI_GZZ.Value, KolorRozcinaczaXPDF))
                            End If
                        End If
                        '-- Rozszerzone
                        If SettingsExporter.IsMergeEnabled = True Then
                            ' Adds any extra decoration once the piece content is complete, just
                            ' before the page joins the document.
                            SettingsExporter.DecorateWithSecondaryArea(Strona)
                        End If
                        doc.Pages.Add(Strona)
                        ' The name suffix uses the uppercased first letters of the localized page,
                        ' row and column words.
                        Dim Strona_txt As String = " - " & Microsoft.VisualBasic.Left(My.Resources.ResourceStrings.txtStrona, 1).ToUpper
                        Dim wiersz_txt As String = Microsoft.VisualBasic.Left(My.Resources.ResourceStrings.txtWiersz, 1).ToUpper
                        Dim kolumna_txt As String = Microsoft.VisualBasic.Left(My.Resources.ResourceStrings.txtKolumna, 1).ToUpper
                        ' Saves to the source folder as "<name> - <P><page><R><row><C><column>
                        ' rozcięcie.pdf", one file per cell and page. Re-running overwrites files
                        ' with the same name.
                        SettingsExporter.SaveDocument(doc, IO.Path.GetDirectoryName(Plik) & "\" & IO.Path.GetFileNameWithoutExtension(Plik) & Strona_txt & stronaK & wiersz_txt & rows & kolumna_txt & columns & " rozcięcie.pdf", False)
                    Next
                Next
            End If
            ' Restores the loop counter and source path to the values captured at the start of
            ' this iteration.
            k = stronaK
            Mk = Plik
            CP.Value = CP.Value + 1
        Next k
        ' Opens the source folder in the shell after all pages; if that throws, only the progress
        ' bar is reset.
        Try
            System.Diagnostics.Process.Start(IO.Path.GetDirectoryName(Mk))
        Catch ex As Exception
            CP.Visible = False
            CP.Value = 0
        End Try
        CP.Value = 0
        CP.Visible = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Converts the chosen file to PDF (the path goes to Mk) and updates
    ''' ImpositionState.SourcePageCountText, which the loops and MyArray size rely on. An empty path
    ''' means the conversion failed.
    ''' </summary>
    Private Sub Button_Otworz_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Otworz.Click
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            Mk = ImpositionState.ConvertSourceToPdf(OpenFileDialog1.FileName, 1)
            If Mk <> "" Then
                Button_Otworz.Text = SettingsExporter.Abbreviate(Mk, 48)
                XO = True
                GroupPanel1.Text = My.Resources.ResourceStrings.txtPDF_przetwarzany & ": " & ImpositionState.SourcePageCountText & " " & My.Resources.ResourceStrings.txtStron.ToLower & "."
                Me.Refresh()
            Else
                XO = False
            End If
        End If
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Only raises the flag; the decision to abort happens inside the Rozetnij loop.
    ''' </summary>
    Private Sub MyRozcinacz_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            MWp = True
        End If
    End Sub
    ''' <summary>
    ''' Resets the form state each time it loads and builds the mark colour before any cut can run.
    ''' </summary>
    Private Sub MyRozcinacza_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Form stays transparent until Shown makes it visible, hiding layout changes made during
        ' load.
        Me.Opacity = 0
        SettingsExporter.ApplyColorScheme(Me)
        TLP.Dock = DockStyle.None
        CP.Visible = False
        CP.IsRunning = False
        MWp = False
        GroupPanel1.Text = My.Resources.ResourceStrings.txtPDF_przetwarzany & ":"
        Mk = ""
        Button_Otworz.Text = My.Resources.ResourceStrings.txtOtworz
        GroupPanel3.Text = My.Resources.ResourceStrings.txtRozcinacz_ilosc_czesci & ": " & czesci_w_kolumnach.Value * czesci_w_wierszach.Value
        SB_ZakresStron.Value = False
        TextBox_Zakres.Text = ""
        Button_Blokady()
        ' CMYK path: each percentage divided by 100, e.g. 50 gives 0.5.
        If zrSpot = False Then KolorRozcinaczaXPDF = New ceTe.DynamicPDF.CmykColor((_cyan / 100), (_magenta / 100), (_yellow / 100), (_black / 100))
        If zrSpot = True Then
            Dim neSpotColorInkOptNew As ceTe.DynamicPDF.CmykColor = New ceTe.DynamicPDF.CmykColor((_cyan / 100), (_magenta / 100), (_yellow / 100), (_black / 100))
            Dim neSpotColorInkOpt As ceTe.DynamicPDF.SpotColorInk = New ceTe.DynamicPDF.SpotColorInk(zrSpotName, neSpotColorInkOptNew)
            KolorRozcinaczaXPDF = New ceTe.DynamicPDF.SpotColor(zrSpotTinta / 100, neSpotColorInkOpt)
            ' The name "PANTONE X" swaps in the shared ImpositionState.CutMarkInk instead of the
            ' ink built from this form's values.
            If zrSpotName = "PANTONE X" Then KolorRozcinaczaXPDF = New ceTe.DynamicPDF.SpotColor(zrSpotTinta / 100, ImpositionState.CutMarkInk)
            ' For other spot names, FontCache maps the name to "c,m,y,k" text; removing first
            ' keeps Add from hitting an existing key.
            If zrSpotName <> "PANTONE X" Then
                SettingsExporter.FontCache.Remove(zrSpotName)
                SettingsExporter.FontCache.Add(zrSpotName, _cyan & "," & _magenta & "," & _yellow & "," & _black)
            End If
        End If
        ' Overlap options start off and their panel disabled, so every session begins without
        ' overlaps.
        sb_DodajZakladki.Value = False
        tlp_zakladka.Enabled = sb_DodajZakladki.Value
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Keeps option availability consistent: the label switch needs an overlap of at least 5, and
    ''' each side switch needs its axis split with overlaps on.
    ''' </summary>
    Private Sub Button_Blokady()
        If II_Zakladka.Value >= 5 Then SB_Opis.Enabled = True Else SB_Opis.Enabled = False
        If czesci_w_wierszach.Value > 1 And sb_DodajZakladki.Value = True Then SB_ZzGornej.Enabled = True Else SB_ZzGornej.Enabled = False
        If czesci_w_kolumnach.Value > 1 And sb_DodajZakladki.Value = True Then SB_ZzLewej.Enabled = True Else SB_ZzLewej.Enabled = False
    End Sub
    ''' <summary>
    ''' Shows the range box and its label only in range mode.
    ''' </summary>
    Private Sub SB_ZakresStron_broadcastValue(ByVal sender As Object, ByVal e As EventArgs) Handles SB_ZakresStron.ValueChanged
        TextBox_Zakres.Visible = SB_ZakresStron.Value
        L1.Visible = SB_ZakresStron.Value
        TextBox_Zakres.Focus()
    End Sub
    Private Sub Rozcinacz_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Me.Opacity = 100
        ' Decorations are turned off while this dialog is open and turned back on in the Closing
        ' handler.
        SettingsExporter.DecorationsEnabled = False
        Button_Otworz.Focus()
    End Sub
    ''' <summary>
    ''' Has no Handles clause, so it runs only if it is wired up elsewhere.
    ''' </summary>
    Private Sub Button_AnulujClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Passes the current colour through ImpositionState to Form_Kolor and reads it back only on
    ''' OK. The colour is then rebuilt the same way as on Load.
    ''' </summary>
    Private Sub Button_KolorZnacznikaZakladki_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_KolorZnacznikaZakladki.Click
        ImpositionState.CyanPercent = _cyan
        ImpositionState.MagentaPercent = _magenta
        ImpositionState.YellowPercent = _yellow
        ImpositionState.BlackPercent = _black
        ImpositionState.IsSpotColor = zrSpot
        ImpositionState.SpotColorName = zrSpotName
        ImpositionState.SpotTint = zrSpotTinta
        ' Form_Kolor is shown modally, so values are read back only after it closes.
        Form_Kolor.ShowDialog()
        If Form_Kolor.DialogResult = DialogResult.OK Then
            _cyan = ImpositionState.CyanPercent
            _magenta = ImpositionState.MagentaPercent
            _yellow = ImpositionState.YellowPercent
            _black = ImpositionState.BlackPercent
            zrSpot = ImpositionState.IsSpotColor
            zrSpotName = ImpositionState.SpotColorName
            zrSpotTinta = ImpositionState.SpotTint
            If zrSpot = False Then KolorRozcinaczaXPDF = New ceTe.DynamicPDF.CmykColor((_cyan / 100), (_magenta / 100), (_yellow / 100), (_black / 100))
            If zrSpot = True Then
                Dim neSpotColorInkOptNew As ceTe.DynamicPDF.CmykColor = New ceTe.DynamicPDF.CmykColor((_cyan / 100), (_magenta / 100), (_yellow / 100), (_black / 100))
                Dim neSpotColorInkOpt As ceTe.DynamicPDF.SpotColorInk = New ceTe.DynamicPDF.SpotColorInk(zrSpotName, neSpotColorInkOptNew)
                KolorRozcinaczaXPDF = New ceTe.DynamicPDF.SpotColor(zrSpotTinta / 100, neSpotColorInkOpt)
                If zrSpotName = "PANTONE X" Then KolorRozcinaczaXPDF = New ceTe.DynamicPDF.SpotColor(zrSpotTinta / 100, ImpositionState.CutMarkInk)
                If zrSpotName <> "PANTONE X" Then
                    SettingsExporter.FontCache.Remove(zrSpotName)
                    SettingsExporter.FontCache.Add(zrSpotName, _cyan & "," & _magenta & "," & _yellow & "," & _black)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The panel and the dependent switch states must follow the overlap toggle.
    ''' </summary>
    Private Sub sb_DodajZakladki_broadcastValue(ByVal sender As Object, ByVal e As EventArgs) Handles sb_DodajZakladki.ValueChanged
        tlp_zakladka.Enabled = sb_DodajZakladki.Value
        Me.Refresh()
        Button_Blokady()
    End Sub
    ''' <summary>
    ''' While the progress bar is visible, the settings panel is hidden and the layout fills the
    ''' form; hiding the bar restores both.
    ''' </summary>
    Private Sub CP_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CP.VisibleChanged
        If CP.Visible = True Then
            ' With no cancel button, Escape during a run cannot close the form through BTB_Anuluj;
            ' the KeyDown handler treats it as an abort request.
            Me.CancelButton = Nothing
            TableLayoutPanel5.Visible = False
            TLP.Dock = DockStyle.Fill
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Else
            TLP.Dock = DockStyle.None
            Me.CancelButton = BTB_Anuluj
            TableLayoutPanel5.Visible = True
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End If
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Updates the total part count (columns × rows) and the switch availability, which depends on
    ''' the row count.
    ''' </summary>
    Private Sub czesci_w_wierszach_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles czesci_w_wierszach.ValueChanged
        GroupPanel3.Text = My.Resources.ResourceStrings.txtRozcinacz_ilosc_czesci & ": " & czesci_w_kolumnach.Value * czesci_w_wierszach.Value
        Button_Blokady()
        Me.Refresh()
    End Sub
    Private Sub czesci_w_kolumnach_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles czesci_w_kolumnach.ValueChanged
        GroupPanel3.Text = My.Resources.ResourceStrings.txtRozcinacz_ilosc_czesci & ": " & czesci_w_kolumnach.Value * czesci_w_wierszach.Value
        Button_Blokady()
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Restores the decoration setting turned off in Shown.
    ''' </summary>
    Private Sub Dodatkowe_Rozcinacz_OK_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        SettingsExporter.DecorationsEnabled = True
    End Sub
    ''' <summary>
    ''' The overlap value controls whether the label switch is enabled.
    ''' </summary>
    Private Sub II_Zakladka_ValueChanged(sender As Object, e As EventArgs) Handles II_Zakladka.ValueChanged
        Button_Blokady()
    End Sub
End Class
End Namespace
