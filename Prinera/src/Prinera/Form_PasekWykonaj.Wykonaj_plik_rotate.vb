' Helpers that turn single pages into output files and draw marks onto the imposition sheet.
' Wykonaj_plik_rotate copies one page of a source PDF onto a new page sized from the current
' page's crop box and rotates it by the exported page rotation. It positions the trim box from the
' imposition page gaps, saves the result as a numbered PDF and returns that path.
' RysujZnacznikUchida adds up to two mark elements to the shared imposition source page, each
' drawn as a backing rectangle plus the mark itself. GenerujPreviewJPG renders the first page of a
' finished imposition PDF to a JPEG in a chosen folder. All three read their inputs from
' SettingsExporter and ImpositionState, so those must already hold the current job's values when
' any of them is called.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Merger
Imports ceTe.DynamicPDF.PageElements
Imports System.IO
Imports ceTe.DynamicPDF.PageOperations
Imports System.Management
Imports O2S.Components.PDFRender4NET
Imports O2S.Components.PDFView4NET
Imports System.IO.Compression
Imports System.Security.Permissions
Imports System.Net.Security

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the saved PDF path, or an empty string after closing the form if saving fails. The
    ''' strona argument serves as both the page number imported from plik_typu_pdf and the suffix of
    ''' the output name, so importing page 3 writes BasePath &amp; "99_3.pdf".
    ''' </summary>
    Function Wykonaj_plik_rotate(ByVal plik_typu_pdf As String, ByVal strona As Integer) As String

        Dim doc As New ceTe.DynamicPDF.Document()
        Dim name As String

        ' to jest potrzebne bo potem stempluje montaz szczegolowa dla ktorej rozmiary strony bierze bez uzwzglednienia rotacji
        ' w pionie pagesize to do ktorego przykladam elementy npXy oraz BodyHeight, wiec jesli natrfie na obroot to zamieniam jezeli 90 oraz 270

        Dim aktualny_width As Single
        Dim aktualny_height As Single

        ' Rotation 0 and 180 keep the crop box orientation, and every other value swaps width and
        ' height, including values outside the four handled below. Example: a 595 x 842 crop box
        ' at 90 gives an 842 x 595 page.
        If SettingsExport.SettingsExporter.PageRotation = 0 Or SettingsExport.SettingsExporter.PageRotation = 180 Then
            aktualny_width = SettingsExport.SettingsExporter.CurrentPage.CropBox.Width
            aktualny_height = SettingsExport.SettingsExporter.CurrentPage.CropBox.Height
        Else
            aktualny_width = SettingsExport.SettingsExporter.CurrentPage.CropBox.Height
            aktualny_height = SettingsExport.SettingsExporter.CurrentPage.CropBox.Width
        End If

        Dim dl_x As Single
        Dim dl_y As Single
        dl_x = aktualny_width
        dl_y = aktualny_height

        ' The page is created with a zero margin. pagedimension keeps this first dimensions
        ' object, and each rotation branch builds new dimensions from its Edge and Body instead of
        ' changing it in place.
        Dim df As New ceTe.DynamicPDF.Page(dl_x, dl_y, 0)

        Dim pagedimension As PageDimensions
        pagedimension = df.Dimensions
        Dim importdata As New ImportedPageData(plik_typu_pdf, strona, 0, 0, 1)

        ' The four rotation branches differ only in which gaps give the trim offsets and whether
        ' trim width and height are swapped when Bottom and Right are computed. A rotation other
        ' than 0, 90, 180 or 270 matches no branch, so df keeps the dimensions it got from its
        ' constructor.
        If SettingsExport.SettingsExporter.PageRotation = 0 Then

            ' First pass: this scratch object only supplies its boxes. Its TrimBox is placed by
            ' the gaps, while its BleedBox and MediaBox copy the page edge, and the boxes are then
            ' fed into the second constructor.
            Dim pagedimensions1 As New ExtendedPageDimensions(pagedimension.Edge, pagedimension.Body)
            pagedimensions1.TopMargin = 0
            pagedimensions1.BottomMargin = 0
            pagedimensions1.LeftMargin = 0
            pagedimensions1.RightMargin = 0

            With pagedimensions1
                .TrimBox.Width = SettingsExport.SettingsExporter.CurrentPage.TrimBox.Width
                .TrimBox.Height = SettingsExport.SettingsExporter.CurrentPage.TrimBox.Height
                ' Each rotation takes the trim offsets from a different pair of ImpositionState
                ' values: here PageGapTop from the top and PageGapLeft from the
                ' left.
                .TrimBox.Top = App.Geometry.ImpositionState.PageGapTop
                ' Worked example: PageGapTop 10, PageGapLeft 20 and a 500 x 800 trim give Top 10,
                ' Bottom 810, Left 20, Right 520.
                .TrimBox.Bottom = .TrimBox.Top + SettingsExport.SettingsExporter.CurrentPage.TrimBox.Height
                .TrimBox.Left = App.Geometry.ImpositionState.PageGapLeft
                .TrimBox.Right = .TrimBox.Left + SettingsExport.SettingsExporter.CurrentPage.TrimBox.Width
                .BleedBox.Width = pagedimension.Edge.Width
                .BleedBox.Height = pagedimension.Edge.Height
                .BleedBox.Left = pagedimension.Edge.Left
                .BleedBox.Top = pagedimension.Edge.Top
                .BleedBox.Right = pagedimension.Edge.Right
                .BleedBox.Bottom = pagedimension.Edge.Bottom
                .MediaBox.Width = .BleedBox.Width
                .MediaBox.Height = .BleedBox.Height
                .MediaBox.Top = .BleedBox.Top
                .MediaBox.Bottom = .BleedBox.Bottom
                .MediaBox.Left = .BleedBox.Left
                .MediaBox.Right = .BleedBox.Right
            End With

            ' tworzenie nowego obiektu na podstawie poprzedniego z przesunietym trimboxem
            Dim pagedimensions As New ExtendedPageDimensions(pagedimension.Edge, pagedimensions1.BleedBox, pagedimensions1.TrimBox, pagedimensions1.TrimBox, pagedimension.Body)
            'marginesy dla stron nowego dokumentu
            pagedimensions.TopMargin = 0
            pagedimensions.BottomMargin = 0
            pagedimensions.LeftMargin = 0
            pagedimensions.RightMargin = 0
            ' Assigning the rebuilt dimensions replaces the page's boxes. The margins are zeroed
            ' on this new object too, because only the boxes of pagedimensions1 are passed in, and
            ' the computed trim box fills both middle constructor positions.
            df.Dimensions = pagedimensions

        End If


        If SettingsExport.SettingsExporter.PageRotation = 180 Then
            Dim pagedimensions1 As New ExtendedPageDimensions(pagedimension.Edge, pagedimension.Body)
            pagedimensions1.TopMargin = 0
            pagedimensions1.BottomMargin = 0
            pagedimensions1.LeftMargin = 0
            pagedimensions1.RightMargin = 0

            With pagedimensions1
                .TrimBox.Width = SettingsExport.SettingsExporter.CurrentPage.TrimBox.Width
                .TrimBox.Height = SettingsExport.SettingsExporter.CurrentPage.TrimBox.Height
                ' At 180 the offsets come from the opposite gaps: PageGapBottom gives Top and
                ' PageGapRight gives Left, while width and height are added unswapped as at 0.
                .TrimBox.Top = App.Geometry.ImpositionState.PageGapBottom
                .TrimBox.Bottom = .TrimBox.Top + SettingsExport.SettingsExporter.CurrentPage.TrimBox.Height
                .TrimBox.Left = App.Geometry.ImpositionState.PageGapRight
                .TrimBox.Right = .TrimBox.Left + SettingsExport.SettingsExporter.CurrentPage.TrimBox.Width
                .BleedBox.Width = pagedimension.Edge.Width
                .BleedBox.Height = pagedimension.Edge.Height
                .BleedBox.Left = pagedimension.Edge.Left
                .BleedBox.Top = pagedimension.Edge.Top
                .BleedBox.Right = pagedimension.Edge.Right
                .BleedBox.Bottom = pagedimension.Edge.Bottom
                .MediaBox.Width = .BleedBox.Width
                .MediaBox.Height = .BleedBox.Height
                .MediaBox.Top = .BleedBox.Top
                .MediaBox.Bottom = .BleedBox.Bottom
                .MediaBox.Left = .BleedBox.Left
                .MediaBox.Right = .BleedBox.Right
            End With

            Dim pagedimensions As New ExtendedPageDimensions(pagedimension.Edge, pagedimensions1.BleedBox, pagedimensions1.TrimBox, pagedimensions1.TrimBox, pagedimension.Body)
            'marginesy dla stron nowego dokumentu
            pagedimensions.TopMargin = 0
            pagedimensions.BottomMargin = 0
            pagedimensions.LeftMargin = 0
            pagedimensions.RightMargin = 0
            df.Dimensions = pagedimensions

        End If

        If SettingsExport.SettingsExporter.PageRotation = 90 Then

            Dim pagedimensions1 As New ExtendedPageDimensions(pagedimension.Edge, pagedimension.Body)
            pagedimensions1.TopMargin = 0
            pagedimensions1.BottomMargin = 0
            pagedimensions1.LeftMargin = 0
            pagedimensions1.RightMargin = 0

            With pagedimensions1
                .TrimBox.Width = SettingsExport.SettingsExporter.CurrentPage.TrimBox.Width
                .TrimBox.Height = SettingsExport.SettingsExporter.CurrentPage.TrimBox.Height
                ' At 90, PageGapRight gives Top and PageGapTop gives Left. The trim width is added
                ' to Top and the trim height to Left. Example: gap right 15, gap top 10 and a 500
                ' x 800 trim give Top 15, Bottom 515, Left 10, Right 810.
                .TrimBox.Top = App.Geometry.ImpositionState.PageGapRight
                .TrimBox.Bottom = .TrimBox.Top + SettingsExport.SettingsExporter.CurrentPage.TrimBox.Width
                .TrimBox.Left = App.Geometry.ImpositionState.PageGapTop
                .TrimBox.Right = .TrimBox.Left + SettingsExport.SettingsExporter.CurrentPage.TrimBox.Height
                .BleedBox.Width = pagedimension.Edge.Width
                .BleedBox.Height = pagedimension.Edge.Height
                .BleedBox.Left = pagedimension.Edge.Left
                .BleedBox.Top = pagedimension.Edge.Top
                .BleedBox.Right = pagedimension.Edge.Right
                .BleedBox.Bottom = pagedimension.Edge.Bottom
                .MediaBox.Width = .BleedBox.Width
                .MediaBox.Height = .BleedBox.Height
                .MediaBox.Top = .BleedBox.Top
                .MediaBox.Bottom = .BleedBox.Bottom
                .MediaBox.Left = .BleedBox.Left
                .MediaBox.Right = .BleedBox.Right
            End With

            Dim pagedimensions As New ExtendedPageDimensions(pagedimension.Edge, pagedimensions1.BleedBox, pagedimensions1.TrimBox, pagedimensions1.TrimBox, pagedimension.Body)
            'marginesy dla stron nowego dokumentu
            pagedimensions.TopMargin = 0
            pagedimensions.BottomMargin = 0
            pagedimensions.LeftMargin = 0
            pagedimensions.RightMargin = 0
            df.Dimensions = pagedimensions

        End If


        If SettingsExport.SettingsExporter.PageRotation = 270 Then

            Dim pagedimensions1 As New ExtendedPageDimensions(pagedimension.Edge, pagedimension.Body)
            pagedimensions1.TopMargin = 0
            pagedimensions1.BottomMargin = 0
            pagedimensions1.LeftMargin = 0
            pagedimensions1.RightMargin = 0

            With pagedimensions1
                .TrimBox.Width = SettingsExport.SettingsExporter.CurrentPage.TrimBox.Width
                .TrimBox.Height = SettingsExport.SettingsExporter.CurrentPage.TrimBox.Height
                .TrimBox.Top = App.Geometry.ImpositionState.PageGapLeft
                ' As at 90, the width and height are swapped when Bottom and Right are computed,
                ' but the offsets come from PageGapLeft and PageGapBottom.
                .TrimBox.Bottom = .TrimBox.Top + SettingsExport.SettingsExporter.CurrentPage.TrimBox.Width
                .TrimBox.Left = App.Geometry.ImpositionState.PageGapBottom
                ' Example: PageGapLeft 5, PageGapBottom 12 and a 500 x 800 trim give Top 5, Bottom
                ' 505, Left 12, Right 812.
                .TrimBox.Right = .TrimBox.Left + SettingsExport.SettingsExporter.CurrentPage.TrimBox.Height
                .BleedBox.Width = pagedimension.Edge.Width
                .BleedBox.Height = pagedimension.Edge.Height
                .BleedBox.Left = pagedimension.Edge.Left
                .BleedBox.Top = pagedimension.Edge.Top
                .BleedBox.Right = pagedimension.Edge.Right
                .BleedBox.Bottom = pagedimension.Edge.Bottom
                .MediaBox.Width = .BleedBox.Width
                .MediaBox.Height = .BleedBox.Height
                .MediaBox.Top = .BleedBox.Top
                .MediaBox.Bottom = .BleedBox.Bottom
                .MediaBox.Left = .BleedBox.Left
                .MediaBox.Right = .BleedBox.Right
            End With

            Dim pagedimensions As New ExtendedPageDimensions(pagedimension.Edge, pagedimensions1.BleedBox, pagedimensions1.TrimBox, pagedimensions1.TrimBox, pagedimension.Body)
            'marginesy dla stron nowego dokumentu
            pagedimensions.TopMargin = 0
            pagedimensions.BottomMargin = 0
            pagedimensions.LeftMargin = 0
            pagedimensions.RightMargin = 0
            df.Dimensions = pagedimensions

        End If

        ' A zero clip on all four sides leaves the imported content uncut. It is set after the
        ' branches, so it applies to every rotation, including unmatched ones.
        importdata.Contents.ClipLeft = 0
        importdata.Contents.ClipTop = 0
        importdata.Contents.ClipRight = 0
        importdata.Contents.ClipBottom = 0

        ' The element angle uses the same PageRotation value that decided the width and height
        ' swap, so page size and content rotation stay tied to one setting.
        importdata.Angle = SettingsExport.SettingsExporter.PageRotation

        df.Elements.Add(importdata)

        ' The document holds just this one page, carrying the single imported element.
        doc.Pages.Add(df)

        ' When the save fails the form closes and the function returns "" instead of a path.
        If SettingsExport.SettingsExporter.SaveDocument(doc, SettingsExport.SettingsExporter.BasePath & "99_" & strona & ".pdf", False) = False Then
            Me.Close()
            Return ""
        End If

        ' The path is rebuilt with the same expression that was passed to SaveDocument. Both must
        ' change together, or the returned path will not match the written file.
        name = SettingsExport.SettingsExporter.BasePath & "99_" & strona & ".pdf"

        Return name

    End Function

    ''' <summary>
    ''' Each of the two mark elements is drawn only when its Znaczniki_UCHIDA check for the current
    ''' ConfigRevision returns True. Gdzie is compared against "Top", "Left", "Bottom" and "Right".
    ''' Any other value calls no side routine, but the rectangles are still added using whatever the
    ''' position fields already hold.
    ''' </summary>
    Sub RysujZnacznikUchida(Gdzie As String)

        If My.Forms.Znaczniki_UCHIDA.UCHIDA_1el_rysuj(SettingsExport.SettingsExporter.ConfigRevision) = True Then

            If Gdzie = "Top" Then RysujZnacznikWycinarkiTop_el1()
            If Gdzie = "Left" Then RysujZnacznikWycinarkiLeft_el1()
            If Gdzie = "Bottom" Then RysujZnacznikWycinarkiBottom_el1()
            If Gdzie = "Right" Then RysujZnacznikWycinarkiRight_el1()

            ' The side routine must run first because these rectangles read PaperOriginX,
            ' PaperOriginY, PaperWidth, PaperHeight and the mark origin and length fields after it
            ' returns. Each value is scaled by UnitScale. The backing rectangle is added before
            ' the mark, so the mark is painted over it.
            App.Geometry.ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(PaperOriginX * SettingsExport.SettingsExporter.UnitScale, PaperOriginY * SettingsExport.SettingsExporter.UnitScale, PaperWidth * SettingsExport.SettingsExporter.UnitScale, PaperHeight * SettingsExport.SettingsExporter.UnitScale, 0, KZUchida_podklad))
            App.Geometry.ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(MarkOriginX * SettingsExport.SettingsExporter.UnitScale, MarkOriginY * SettingsExport.SettingsExporter.UnitScale, LengthX * SettingsExport.SettingsExporter.UnitScale, LengthY * SettingsExport.SettingsExporter.UnitScale, 0, KZUchida))

        End If

        ' The second element repeats the same steps with the _el2 routines. It reads the same
        ' position fields, now holding whatever the _el2 call left in them, and adds its own
        ' backing and mark rectangles.
        If My.Forms.Znaczniki_UCHIDA.UCHIDA_2el_rysuj(SettingsExport.SettingsExporter.ConfigRevision) = True Then

            If Gdzie = "Top" Then RysujZnacznikWycinarkiTop_el2()
            If Gdzie = "Left" Then RysujZnacznikWycinarkiLeft_el2()
            If Gdzie = "Bottom" Then RysujZnacznikWycinarkiBottom_el2()
            If Gdzie = "Right" Then RysujZnacznikWycinarkiRight_el2()

            App.Geometry.ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(PaperOriginX * SettingsExport.SettingsExporter.UnitScale, PaperOriginY * SettingsExport.SettingsExporter.UnitScale, PaperWidth * SettingsExport.SettingsExporter.UnitScale, PaperHeight * SettingsExport.SettingsExporter.UnitScale, 0, KZUchida_podklad))
            App.Geometry.ImpositionState.SourcePage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(MarkOriginX * SettingsExport.SettingsExporter.UnitScale, MarkOriginY * SettingsExport.SettingsExporter.UnitScale, LengthX * SettingsExport.SettingsExporter.UnitScale, LengthY * SettingsExport.SettingsExporter.UnitScale, 0, KZUchida))

        End If


    End Sub

    ''' <summary>
    ''' The JPEG is named after the PDF inside sciezka_jpg with a "-1" suffix. For example, folder
    ''' "out" and "job.pdf" give "out\job-1.jpg".
    ''' </summary>
    Sub GenerujPreviewJPG(ByVal nazwa_pdf_impozycyjny As String, ByVal sciezka_jpg As String)

        Dim nazwa_jpg As String = sciezka_jpg & "\" & System.IO.Path.GetFileNameWithoutExtension(nazwa_pdf_impozycyjny) & "-1.jpg"

        Dim file As O2S.Components.PDFRender4NET.PDFFile = O2S.Components.PDFRender4NET.PDFFile.Open(nazwa_pdf_impozycyjny)
        file.SerialNumber = "YOUR-PDFRENDER4NET-SERIAL"

        ' Split() with no arguments splits on whitespace, so a combo text such as "150 ppi" yields
        ' 150 as the rendering resolution. If the first token is not numeric, CInt throws.
        Dim ppi As String() = My.Forms.Form_Glowna.cb_GenerujPrevPpi.Text.Split()

        ' Index 0 is the first page of the PDF. The bitmap is rendered before the output file is
        ' prepared, so rendering happens even when saving is later abandoned.
        Dim image As Bitmap = file.GetPageImage(0, CInt(ppi(0)))
        ' Keeps asking ImpositionState to prepare the target file and leaves without saving as
        ' soon as it reports the file locked.
        Do While App.Geometry.ImpositionState.TryPrepareOutputFile(nazwa_jpg) = False
            If App.Geometry.ImpositionState.IsOutputFileLocked = True Then
                Exit Sub
            End If
        Loop

        ' Saving the JPEG and disposing the opened PDF both happen only on this unlocked path.
        If App.Geometry.ImpositionState.IsOutputFileLocked = False Then
            image.Save(nazwa_jpg, System.Drawing.Imaging.ImageFormat.Jpeg)
            file.Dispose()
        End If

    End Sub

End Class
End Namespace
