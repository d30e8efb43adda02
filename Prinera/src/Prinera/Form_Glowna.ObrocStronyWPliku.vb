' Rewrites a PDF so each page is turned according to its measured rotation, then saves the result
' beside the source with an "_rotacja" suffix. It also logs pairs of page number and rotation to a
' matching .txt file. For every page the method measures it through SettingsExporter and builds a
' new page, swapping width and height for quarter turns. It places the imported source page at a
' corner chosen so the turned content lands inside, and sets a trim box offset by the
' ImpositionState gaps. Between pages it pumps UI messages and checks ImpositionState flags, so
' the user can abandon the run without anything being saved.
Option Strict Off
Imports ceTe.DynamicPDF.Merger
Imports ceTe.DynamicPDF
Imports System.IO
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Sub-items of the one-sided button are shown only while it is checked, and are hidden again
    ''' when it is unchecked.
    ''' </summary>
    Private Sub OneSidedButtonCheckedChanged(sender As Object, e As EventArgs) Handles ButtonX_Jednostronny.CheckedChanged
        ButtonX_Jednostronny.ShowSubItems = ButtonX_Jednostronny.Checked
    End Sub

    ''' <summary>
    ''' Pages are read from 1 through ilosc_stron, so the count must not exceed the pages in
    ''' Nazwa_p; a count of zero or less produces an empty output document.
    ''' </summary>
    Public Sub ObrocStronyWPliku(ByVal Nazwa_p As String, ByVal ilosc_stron As Integer)
        Dim doc_out As New MergeDocument()

        Dim doc_in As New PdfDocument(Nazwa_p)

        ' This suffix is shared state that is read again below to build both the .txt log path and
        ' the .pdf output path, so both files get the source base name plus "_rotacja".
        SettingsExporter.OutputFileSuffix = "_rotacja"

        Dim x As PdfPage
        Dim u As Integer

        ' The log is opened before the Try, so a failure creating it propagates out; once it is
        ' open, the Finally closes it on every way out of the loop and the save.
        Dim writer As New StreamWriter(Path.GetDirectoryName(Nazwa_p) & "\" & Path.GetFileNameWithoutExtension(Nazwa_p) & SettingsExporter.OutputFileSuffix & ".txt")
        Try

        Label_nazwa.Text = "Plik: " & Path.GetFileName(Nazwa_p) & " w trakcie przeksztalcen " & My.Resources.ResourceStrings.txtESC

        For i As Integer = 1 To ilosc_stron
            ' Pumping messages on each page keeps the form responsive and lets input arriving
            ' during the run change the flags checked below.
            Application.DoEvents()

            'STAWIAM ZNACZNIK
            If SettingsExporter.ActiveSourceTab = "podglad" Then
                CP_PagePDF_i.Value = i
            End If
            If SettingsExporter.ActiveSourceTab = "miniatury" Then
                CP_PagePDF_m.Value = i
            End If
            ' IsRotated set while page splitting is off acts as a cancel request. Confirming
            ' clears LastOpenedFile and leaves without saving, while declining only resets the
            ' flag and carries on with this page.
            If ImpositionState.IsRotated And Not ImpositionState.IsSplitPages Then
                If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtOstrzezenie, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "?"c, False) = DialogResult.OK Then
                    ImpositionState.LastOpenedFile = ""
                    ImpositionState.IsRotated = False
                    writer.Close()
                    Exit Sub
                Else
                    ImpositionState.IsRotated = False
                End If
            End If

            x = doc_in.GetPage(i)

            'Sprawdzamy dla każdej strony
            SettingsExporter.TryMeasureFilePage(Nazwa_p, i, True)
            Dim mPage_out As ceTe.DynamicPDF.Page
            Dim mPageDim As PageDimensions
            ' Only pages with a nonzero rotation are logged, as lines such as "3,90"; a failed
            ' write is swallowed so logging never stops the conversion.
            If SettingsExporter.PageRotation <> 0 Then
                Try
                    writer.WriteLine(i & "," & SettingsExporter.PageRotation)
                Catch ex As Exception

                End Try
            End If

            u = 0

            ' A single 360 is removed, so 450 becomes 90. Any other value outside 0, 90, 180 and
            ' 270 matches none of the branches below, so no angle or trim box is set for it.
            u += SettingsExporter.PageRotation

            If u >= 360 Then
                u -= 360
            End If
            Dim wd, hg, x_d, y_d As Single


            ' Quarter turns swap the sides, so a 595 by 842 crop box gives an output page 842 wide
            ' and 595 high.
            If u = 90 Or u = 270 Then

                wd = SettingsExporter.CurrentPage.CropBox.Height
                hg = SettingsExporter.CurrentPage.CropBox.Width()

            End If
            If u = 0 Or u = 180 Then

                wd = SettingsExporter.CurrentPage.CropBox.Width
                hg = SettingsExporter.CurrentPage.CropBox.Height()
            End If

            mPage_out = New ceTe.DynamicPDF.Page(wd, hg, 0)

            ' Miejsce rysowania
            If u = 90 Then

                ' The drawing origin is the corner the source page pivots from, so its content
                ' fills the new page after turning. With u = 90 and wd = 842, the source is placed
                ' at (842, 0).
                x_d = wd
                y_d = 0

            ElseIf u = 270 Then
                x_d = 0
                y_d = hg

            ElseIf u = 0 Then

                x_d = 0
                y_d = 0

            ElseIf u = 180 Then

                x_d = wd
                y_d = hg
            End If

            ' A scale of 1 keeps the source at its original size; the angle is applied in the
            ' branches below.
            Dim m1 As New ImportedPageArea(x, x_d, y_d, 1)

            mPageDim = mPage_out.Dimensions


            ' In each case the margins are zeroed and the trim box is offset by the gaps for the
            ' edges that end up at the top and left after turning. At 180, the bottom and right
            ' gaps move there.
            If u = 0 Then
                Dim mSettings As ExtendedPageDimensions
                mSettings = New ExtendedPageDimensions(mPageDim.Edge, mPageDim.Body)
                With mSettings
                    .TopMargin = 0
                    .BottomMargin = 0
                    .LeftMargin = 0
                    .RightMargin = 0
                    .TrimBox.Width = SettingsExporter.CurrentPage.TrimBox.Width
                    .TrimBox.Height = SettingsExporter.CurrentPage.TrimBox.Height

                    .TrimBox.Top = ImpositionState.PageGapTop
                    .TrimBox.Bottom = .TrimBox.Top + SettingsExporter.CurrentPage.TrimBox.Height

                    .TrimBox.Left = ImpositionState.PageGapLeft
                    .TrimBox.Right = .TrimBox.Left + SettingsExporter.CurrentPage.TrimBox.Width
                End With
                mPage_out.Dimensions = mSettings
                m1.Angle = u
            End If
            If u = 180 Then
                Dim mSettings As ExtendedPageDimensions
                mSettings = New ExtendedPageDimensions(mPageDim.Edge, mPageDim.Body)
                With mSettings
                    .TopMargin = 0
                    .BottomMargin = 0
                    .LeftMargin = 0
                    .RightMargin = 0
                    .TrimBox.Width = SettingsExporter.CurrentPage.TrimBox.Width
                    .TrimBox.Height = SettingsExporter.CurrentPage.TrimBox.Height

                    .TrimBox.Top = ImpositionState.PageGapBottom
                    .TrimBox.Bottom = .TrimBox.Top + SettingsExporter.CurrentPage.TrimBox.Height

                    .TrimBox.Left = ImpositionState.PageGapRight
                    .TrimBox.Right = .TrimBox.Left + SettingsExporter.CurrentPage.TrimBox.Width
                End With
                mPage_out.Dimensions = mSettings
                m1.Angle = u
            End If
            ' For quarter turns, the vertical span of the trim box uses the source trim width and
            ' the horizontal span uses its height, matching the swapped page sides. At 90, the top
            ' comes from the right gap and the left from the top gap.
            If u = 90 Then
                Dim mSettings As ExtendedPageDimensions
                mSettings = New ExtendedPageDimensions(mPageDim.Edge, mPageDim.Body)
                With mSettings
                    .TopMargin = 0
                    .BottomMargin = 0
                    .LeftMargin = 0
                    .RightMargin = 0
                    .TrimBox.Width = SettingsExporter.CurrentPage.TrimBox.Width
                    .TrimBox.Height = SettingsExporter.CurrentPage.TrimBox.Height

                    .TrimBox.Top = ImpositionState.PageGapRight
                    .TrimBox.Bottom = .TrimBox.Top + SettingsExporter.CurrentPage.TrimBox.Width

                    .TrimBox.Left = ImpositionState.PageGapTop
                    .TrimBox.Right = .TrimBox.Left + SettingsExporter.CurrentPage.TrimBox.Height
                End With
                mPage_out.Dimensions = mSettings
                m1.Angle = u
            End If
            ' At 270 the mapping is mirrored: the top comes from the left gap and the left from
            ' the bottom gap.
            If u = 270 Then
                Dim mSettings As ExtendedPageDimensions
                mSettings = New ExtendedPageDimensions(mPageDim.Edge, mPageDim.Body)
                With mSettings
                    .TopMargin = 0
                    .BottomMargin = 0
                    .LeftMargin = 0
                    .RightMargin = 0
                    .TrimBox.Width = SettingsExporter.CurrentPage.TrimBox.Width
                    .TrimBox.Height = SettingsExporter.CurrentPage.TrimBox.Height

                    .TrimBox.Top = ImpositionState.PageGapLeft
                    .TrimBox.Bottom = .TrimBox.Top + SettingsExporter.CurrentPage.TrimBox.Width

                    .TrimBox.Left = ImpositionState.PageGapBottom
                    .TrimBox.Right = .TrimBox.Left + SettingsExporter.CurrentPage.TrimBox.Height
                End With
                mPage_out.Dimensions = mSettings
                m1.Angle = u
            End If

            ' Each new page gets one imported area and is appended in source order, so output page
            ' i matches input page i.
            mPage_out.Elements.Add(m1)

            doc_out.Pages.Add(mPage_out)
        Next i

        Try
            ' A successful save records the new file as LastOpenedFile, and a failed one clears it.
            ' A failure thrown while saving is shown and clears it too, and the writer is still
            ' closed below.
            If SettingsExporter.SaveDocument(doc_out, Path.GetDirectoryName(Nazwa_p) & "\" & Path.GetFileNameWithoutExtension(Nazwa_p) & SettingsExporter.OutputFileSuffix & ".pdf", False) Then
                ImpositionState.LastOpenedFile = Path.GetDirectoryName(Nazwa_p) & "\" & Path.GetFileNameWithoutExtension(Nazwa_p) & SettingsExporter.OutputFileSuffix & ".pdf"
            Else : ImpositionState.LastOpenedFile = ""
            End If
        Catch ex As Exception
            ImpositionState.LastOpenedFile = ""
            SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_poprawnie_zapisac_pliku & vbCrLf & Path.GetDirectoryName(Nazwa_p) & "\" & Path.GetFileNameWithoutExtension(Nazwa_p) & SettingsExporter.OutputFileSuffix & ".pdf" & vbCrLf & ex.Message.ToString, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "!"c, False)
        End Try

        Finally
            ' This runs after a save, a failed save, a cancel or an exception in the loop, so the
            ' log file is always released.
            writer.Close()
        End Try
    End Sub

End Class
End Namespace
