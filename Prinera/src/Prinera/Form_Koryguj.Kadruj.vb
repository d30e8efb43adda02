' Builds a one-page PDF from one page of an existing PDF and saves it next to the source file. The
' page is either trimmed to the net size ("Netto") or to the net size plus a 3-unit bleed on each
' side ("Brutto"). Sizes and crop margins come from the form's numeric controls, multiplied by
' SettingsExporter.UnitScale. The method also sets a trim box marking the net area, saves the
' file, reports the result and opens the folder. SettingsExporter.DecorationsEnabled is switched
' off for the export and switched back on before each return inside the method.
Imports ceTe.DynamicPDF
Imports System.IO
Imports System.Math
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_Koryguj
	Inherits DevComponents.DotNetBar.Office2007Form

	''' <summary>
	''' rozmiar picks the mode and must be exactly "Netto" or "Brutto". strona is the page number in
	''' plik that gets imported.
	''' </summary>
	Public Sub Kadruj(ByVal rozmiar As String, ByVal plik As String, ByVal strona As Integer)
		SettingsExporter.DecorationsEnabled = False

		Cursor.Current = Cursors.WaitCursor
		Dim pdfDocument As New ceTe.DynamicPDF.Document

		Dim pdfPage As ceTe.DynamicPDF.Page
		' Places the whole source page at the new page's origin at scale 1. Cropping is done
		' afterwards by setting clip values on its contents.
		Dim ImportedPage1 As New ceTe.DynamicPDF.Merger.ImportedPageArea(plik, strona, 0, 0, 1)
		Dim Sciezka_plik As String = ""
		If rozmiar = "Netto" Then
			' The page equals the net size. The clips on the next lines cut the source's crop
			' margins so only the net area stays visible.
			pdfPage = New ceTe.DynamicPDF.Page(CSng(NUD_HNetto.Value) * SettingsExporter.UnitScale, CSng(NUD_VNetto.Value) * SettingsExporter.UnitScale, 0)
			ImportedPage1.Contents.ClipLeft = CSng(NUD_Crop_Hnl.Value) * SettingsExporter.UnitScale
			ImportedPage1.Contents.ClipTop = CSng(NUD_Crop_Vng.Value) * SettingsExporter.UnitScale
			ImportedPage1.Contents.ClipRight = CSng(NUD_Crop_Hnp.Value) * SettingsExporter.UnitScale
			ImportedPage1.Contents.ClipBottom = CSng(NUD_Crop_Vnd.Value) * SettingsExporter.UnitScale
			pdfPage.Elements.Add(ImportedPage1)
			If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(pdfPage)
			pdfDocument.Pages.Add(pdfPage)
			Dim pageDimensions1 As PageDimensions = pdfPage.Dimensions
			' A plain PageDimensions cannot carry a trim box, so the edge and body are copied into
			' an ExtendedPageDimensions. Its margins are zeroed.
			Dim extPageDimensions1 As ExtendedPageDimensions = New ExtendedPageDimensions(pageDimensions1.Edge, pageDimensions1.Body)
			extPageDimensions1.TopMargin = 0
			extPageDimensions1.BottomMargin = 0
			extPageDimensions1.LeftMargin = 0
			extPageDimensions1.RightMargin = 0
			With extPageDimensions1
				.TrimBox.Width = CSng(NUD_HNetto.Value) * SettingsExporter.UnitScale
				.TrimBox.Height = CSng(NUD_VNetto.Value) * SettingsExporter.UnitScale
				.TrimBox.Top = 0
				' Bottom and Right are derived from the origin plus the net size, so the trim box
				' covers the whole page in this mode.
				.TrimBox.Bottom = .TrimBox.Top + (CSng(NUD_VNetto.Value) * SettingsExporter.UnitScale)
				.TrimBox.Left = 0
				.TrimBox.Right = .TrimBox.Left + (CSng(NUD_HNetto.Value) * SettingsExporter.UnitScale)
			End With
			pdfPage.Dimensions = extPageDimensions1

			' The output goes in the source folder. For example, source a.pdf and page 2 give
			' a_<net abbreviation>_2.pdf.
			Sciezka_plik = Path.GetDirectoryName(plik) & "\" & Path.GetFileNameWithoutExtension(plik) & "_" & My.Resources.ResourceStrings.skrotNettoKoryguj & "_" & CStr(strona) & ".pdf"
		End If
		If rozmiar = "Brutto" Then
			' Example with a net width of 100: the page is (100+6)*UnitScale wide. Each clip is
			' reduced by 3, which keeps 3 extra units of source content on every side as bleed.
			pdfPage = New ceTe.DynamicPDF.Page(CSng(NUD_HNetto.Value + 6) * SettingsExporter.UnitScale, CSng(NUD_VNetto.Value + 6) * SettingsExporter.UnitScale, 0)
			ImportedPage1.Contents.ClipLeft = CSng(NUD_Crop_Hnl.Value - 3) * SettingsExporter.UnitScale
			ImportedPage1.Contents.ClipTop = CSng(NUD_Crop_Vng.Value - 3) * SettingsExporter.UnitScale
			ImportedPage1.Contents.ClipRight = CSng(NUD_Crop_Hnp.Value - 3) * SettingsExporter.UnitScale
			ImportedPage1.Contents.ClipBottom = CSng(NUD_Crop_Vnd.Value - 3) * SettingsExporter.UnitScale
			pdfPage.Elements.Add(ImportedPage1)
			If SettingsExporter.IsMergeEnabled Then SettingsExporter.DecorateWithSecondaryArea(pdfPage)
			pdfDocument.Pages.Add(pdfPage)
			Dim pageDimensions1 As PageDimensions = pdfPage.Dimensions
			Dim extPageDimensions1 As ExtendedPageDimensions = New ExtendedPageDimensions(pageDimensions1.Edge, pageDimensions1.Body)
			extPageDimensions1.TopMargin = 0
			extPageDimensions1.BottomMargin = 0
			extPageDimensions1.LeftMargin = 0
			extPageDimensions1.RightMargin = 0
			With extPageDimensions1
				.TrimBox.Width = CSng(NUD_HNetto.Value) * SettingsExporter.UnitScale
				.TrimBox.Height = CSng(NUD_VNetto.Value) * SettingsExporter.UnitScale
				' The trim box is offset by the 3-unit bleed. With a net width of 100 it spans 3
				' to 103 in scaled units, inside a 106-wide page.
				.TrimBox.Top = 3 * SettingsExporter.UnitScale
				.TrimBox.Bottom = .TrimBox.Top + (CSng(NUD_VNetto.Value) * SettingsExporter.UnitScale)
				.TrimBox.Left = 3 * SettingsExporter.UnitScale
				.TrimBox.Right = .TrimBox.Left + (CSng(NUD_HNetto.Value) * SettingsExporter.UnitScale)
			End With
			pdfPage.Dimensions = extPageDimensions1
			Sciezka_plik = Path.GetDirectoryName(plik) & "\" & Path.GetFileNameWithoutExtension(plik) & "_" & My.Resources.ResourceStrings.skrotBruttoKoryguj & "_" & CStr(strona) & ".pdf"
		End If

		Try
			' Deletes any old output first so the save writes a fresh file. If the delete or the
			' save throws, the handler below catches it.
			If File.Exists(Sciezka_plik) Then File.Delete(Sciezka_plik)
			SettingsExporter.SaveDocument(pdfDocument, Sciezka_plik, False)
			SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & vbCrLf & vbCrLf & Sciezka_plik & vbCrLf & vbCrLf & My.Resources.ResourceStrings.txtZostal_utworzony, My.Resources.ResourceStrings.txtKomunikat, "OK", "", "", "!"c, False)

			' Opens the source file's folder in the system shell so the user can see the new file.
			System.Diagnostics.Process.Start(Path.GetDirectoryName(plik))
		Catch ex As Exception
			' The check matches the exact type name, so only UnauthorizedAccessException gets the
			' "file in use" text. Every other exception gets the generic message.
			If ex.GetType().Name = "UnauthorizedAccessException" Then
				SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_utworzyc_pliku & Chr(13) & Chr(13) & Sciezka_plik & Chr(13) & Chr(13) & My.Resources.ResourceStrings.txtPlik_zajety_inna_aplikacja, My.Resources.ResourceStrings.txtOstrzezenie, "OK", "", "", "!"c, False)
				SettingsExporter.DecorationsEnabled = True
				Exit Sub
			Else
				SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_utworzyc_pliku & Chr(13) & Chr(13) & Sciezka_plik, My.Resources.ResourceStrings.txtOstrzezenie, "OK", "", "", "!"c, False)
				SettingsExporter.DecorationsEnabled = True
				Exit Sub
			End If
		End Try

		' Normal completion restores decorations and the default cursor.
		SettingsExporter.DecorationsEnabled = True
		Cursor.Current = Cursors.Default
	End Sub

End Class
End Namespace
