' Loads saved paper sizes into the options grid and prepares the PDF templates that later steps
' read from under BasePath. CreateSwatchPdf draws a thin colour-bar PDF. The two Validate methods
' each create their template only when it is missing, then open it and copy its first page's width
' and height into App.Geometry.ImpositionState. Each Validate method also sets one flag there
' (IsPrintingInProgress or HasUnsavedChanges), which ends True only when that template is
' readable, unencrypted and has a positive size. Problems are reported through ShowMessageDialog
' rather than thrown, except errors that CreateSwatchPdf does not catch.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Merger
Imports ceTe.DynamicPDF.PageElements
Imports System.IO


Namespace SettingsExport
Partial Module SettingsExporter

    ''' <summary>
    ''' Expects the first line to hold a row count, then that many lines of at least five
    ''' whitespace-separated fields. For example, the line "A4 210 297 T N" fills a row with "A4",
    ''' "210", "297", True, False.
    ''' </summary>
    Public Sub LoadPaperSizes()
        If Not File.Exists(BasePath & "Fpr\" & "Zf.p") Then Exit Sub ' nothing writes it: the paper list then stays empty
        Dim reader As New StreamReader(BasePath & "Fpr\" & "Zf.p")
        Try
        ' The line is converted to Integer implicitly. A count of 0 gives an empty grid and skips
        ' the loop.
        Dim count As Integer = reader.ReadLine
        ' Indexes 1 to count are used, so slot 0 stays empty and grid row index-1 matches line
        ' index.
        Dim lines(count) As String
        DirectCast(My.Forms.Form_Opcje.DGWX_RozmiaryPapierow, DataGridView).RowCount = count
        For index As Integer = 1 To count
            lines(index) = reader.ReadLine
            ' Split() with no arguments splits on whitespace, so sizes and flags must not contain
            ' spaces.
            Dim parts As String() = lines(index).Split()
            DirectCast(My.Forms.Form_Opcje.DGWX_RozmiaryPapierow, DataGridView).Item(0, index - 1).Value = parts(0)
            DirectCast(My.Forms.Form_Opcje.DGWX_RozmiaryPapierow, DataGridView).Item(1, index - 1).Value = parts(1)
            DirectCast(My.Forms.Form_Opcje.DGWX_RozmiaryPapierow, DataGridView).Item(2, index - 1).Value = parts(2)
            ' Only an exact "T" becomes True; any other text in this field, or in the next flag
            ' field, becomes False.
            If parts(3) = "T" Then
                DirectCast(My.Forms.Form_Opcje.DGWX_RozmiaryPapierow, DataGridView).Item(3, index - 1).Value = True
            Else
                DirectCast(My.Forms.Form_Opcje.DGWX_RozmiaryPapierow, DataGridView).Item(3, index - 1).Value = False
            End If
            If parts(4) = "T" Then
                DirectCast(My.Forms.Form_Opcje.DGWX_RozmiaryPapierow, DataGridView).Item(4, index - 1).Value = True
            Else
                DirectCast(My.Forms.Form_Opcje.DGWX_RozmiaryPapierow, DataGridView).Item(4, index - 1).Value = False
            End If
        Next
        Finally
        ' Runs even when a short line makes parts(3) or parts(4) throw, so the file is released
        ' before the exception leaves the method.
        reader.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Builds Pl.pdf only when that file is not already in the folder; other PDF files there do
    ''' not stop the bar being drawn.
    ''' </summary>
    Public Sub CreateSwatchPdf()
        'Kod rysujacy pasek kolorow i tworzacy plik PDF

        Try
            ' The bar is written into this folder, so it must exist before Draw.
            If Not System.IO.Directory.Exists(BasePath & "Pro_LIPS_Tmp\") Then
                System.IO.Directory.CreateDirectory(BasePath & "Pro_LIPS_Tmp\")
            End If
            '3.2. Rysowanie Paska Kontrolnego
            If Not File.Exists(BasePath & "Pro_LIPS_Tmp\" & "Pl.pdf") Then
                ' Make a Document object.
                ' Create the colors.
                Dim document As New ceTe.DynamicPDF.Document()
                ' Each colour sets one CMYK component to 1; white sets none.
                Dim RGBRedColor As New ceTe.DynamicPDF.CmykColor(1, 0, 0, 0)
                Dim RGBGreenColor As New ceTe.DynamicPDF.CmykColor(0, 1, 0, 0)
                Dim RGBBlueColor As New ceTe.DynamicPDF.CmykColor(0, 0, 1, 0)
                Dim RGBBlackColor As New ceTe.DynamicPDF.CmykColor(0, 0, 0, 1)
                Dim RGBWhiteColor As New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0)
                ' The page is exactly as large as the bar: 700 by 5 units with zero margin, so the
                ' rectangles fill it edge to edge.
                Dim page1 As New Page(700 * UnitScale, 5 * UnitScale, 0)
                ' Add the elements to the page.
                page1.Elements.Add(New Rectangle(0 * UnitScale, 0, 100 * UnitScale, 5 * UnitScale, 0, RGBRedColor))
                ' Seven 100-unit-wide blocks run left to right. After the fourth block the first
                ' three colours repeat, giving blocks at x = 0, 100, …, 600.
                page1.Elements.Add(New Rectangle(100 * UnitScale, 0, 100 * UnitScale, 5 * UnitScale, 0, RGBGreenColor))
                page1.Elements.Add(New Rectangle(200 * UnitScale, 0, 100 * UnitScale, 5 * UnitScale, 0, RGBBlueColor))
                page1.Elements.Add(New Rectangle(300 * UnitScale, 0, 100 * UnitScale, 5 * UnitScale, 0, RGBBlackColor))
                page1.Elements.Add(New Rectangle(400 * UnitScale, 0, 100 * UnitScale, 5 * UnitScale, 0, RGBRedColor))
                page1.Elements.Add(New Rectangle(500 * UnitScale, 0, 100 * UnitScale, 5 * UnitScale, 0, RGBGreenColor))
                page1.Elements.Add(New Rectangle(600 * UnitScale, 0, 100 * UnitScale, 5 * UnitScale, 0, RGBBlueColor))
                ' A three-point path from (348,5) down to (350,2) and back up to (352,5) makes a
                ' small mark at x = 350, the horizontal middle of the 700-unit bar.
                Dim linie1 As New ceTe.DynamicPDF.PageElements.Path(348 * UnitScale, 5 * UnitScale, RGBBlueColor, RGBBlueColor, 0, LineStyle.Solid, True)
                linie1.SubPaths.Add(New LineSubPath(350 * UnitScale, 2 * UnitScale))
                linie1.SubPaths.Add(New LineSubPath(352 * UnitScale, 5 * UnitScale))
                page1.Elements.Add(linie1)
                document.Pages.Add(page1)

                ' Title, author and subject come from the options form, so that form must already
                ' be loaded.
                document.Author = My.Forms.Form_Opcje.TextBoxX_Autor.Text

                document.Title = My.Forms.Form_Opcje.TextBoxX_Tytul.Text
                document.Subject = My.Forms.Form_Opcje.TextBoxX_Temat.Text
                document.Keywords = "Prinera(R) Copyright © AlneRa Group Sybedor Ralrarix(R)"
                document.Producer = ProducerName
                document.Creator = CreatorName
                ' Draw writes the file only on this first run. Later calls see Pl.pdf and do
                ' nothing, so changed metadata is not applied to an existing file.
                document.Draw(BasePath & "Pro_LIPS_Tmp\" & "Pl.pdf")

            End If
        Catch ioEx As DirectoryNotFoundException
            ' Only a missing directory is caught here; any other error from drawing reaches the
            ' caller.
            Console.WriteLine(ioEx.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Makes sure Sklp_LP_Zbs.pdf exists, then stores its first page's width and height.
    ''' IsPrintingInProgress ends True only if that page has a positive size.
    ''' </summary>
    Public Sub ValidateFirstTemplate()
        ' The cursor is not reset anywhere in this method.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Try

            ' If this fails, the warning is shown and the method still goes on to the template
            ' file.
            If Not System.IO.Directory.Exists(BasePath & "Sklp_LP\") Then System.IO.Directory.CreateDirectory(BasePath & "Sklp_LP\")

        Catch ex As Exception

            ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_utworzyc_folderu & " <Sklp_LP>" & vbNewLine &
                             " UWAGA - Spr¾b pracowaã na innym Woluminie dyskowym", My.Resources.ResourceStrings.txtOstrzezenie, "Buton_OK", "", "", "!"c, False)

        End Try

        Try

            ' The file is built only when missing; an existing file, even a bad one, is reused as
            ' is.
            If Not File.Exists(BasePath & "Sklp_LP_Zbs.pdf") Then BuildSideLabelDocument()

        Catch ex As Exception

            ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_utworzyc_pliku & " <Sklp_LP_Zbs.pdf>" & vbNewLine &
                             " UWAGA - Spr¾b pracowaã na innym Woluminie dyskowym", My.Resources.ResourceStrings.txtOstrzezenie, "Buton_OK", "", "", "!"c, False)

        End Try

        ' Set before the checks below, which clear it on each failure path.
        App.Geometry.ImpositionState.IsPrintingInProgress = True
        If File.Exists(BasePath & "Sklp_LP_Zbs.pdf") Then
            Try
                ' Create an instance of the PDFDocument object.
                Dim ImpSklep As New PdfDocument(BasePath & "Sklp_LP_Zbs.pdf")
                Dim mpage As Page
                Try
                    ' Reading the page count is only a probe for encryption. It is detected by
                    ' this exact message text; any other exception from the probe is ignored and
                    ' the import below still runs.
                    Dim pageCount As Integer = ImpSklep.Pages.Count
                Catch ex As Exception
                    If ex.Message = "PDF file is encrypted." Then
                        ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & " <" & BasePath _
                            & "Sklp_LP_Zbs.pdf" & "> " & My.Resources.ResourceStrings.txt_Plik_zabezpieczony1,
                           My.Resources.ResourceStrings.txtOstrzezenie, "Buton_OK", "", "", "!"c, False)
                        App.Geometry.ImpositionState.IsPrintingInProgress = False
                        ImpSklep = Nothing
                        Exit Sub
                    End If
                End Try

                ' Import a page.
                mpage = New ImportedPage(BasePath & "Sklp_LP_Zbs.pdf", 1)
                ' Get the PDF file height and width in points.
                App.Geometry.ImpositionState.LeftInnerMargin = mpage.Dimensions.Width
                ' Width goes to LeftInnerMargin and height to RightInnerMargin; later code reads
                ' these fields as the template's page size.
                App.Geometry.ImpositionState.RightInnerMargin = mpage.Dimensions.Height
                ' Or evaluates both sides. A zero or negative value in either dimension rejects
                ' the template.
                If App.Geometry.ImpositionState.LeftInnerMargin <= 0 Or App.Geometry.ImpositionState.RightInnerMargin <= 0 Then

                    ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & " <" & BasePath _
            & "Sklp_LP_Zbs.pdf" & "> " & My.Resources.ResourceStrings.txt_Nie_mozna_ustalic_rozmiaru1,
           My.Resources.ResourceStrings.txtOstrzezenie, "Buton_OK", "", "", "!"c, False)

                    App.Geometry.ImpositionState.IsPrintingInProgress = False
                    ImpSklep = Nothing
                    Exit Sub
                Else
                    ' Reached only when both values are positive, so the flag stays True here.
                    If App.Geometry.ImpositionState.LeftInnerMargin > 0 And App.Geometry.ImpositionState.RightInnerMargin > 0 Then
                        App.Geometry.ImpositionState.IsPrintingInProgress = True

                    Else
                        App.Geometry.ImpositionState.IsPrintingInProgress = False
                    End If
                End If
            Catch ex As Exception
                ' Only messages starting with "invalid", in any letter case, count as a damaged
                ' file. Any error clears the flag.
                App.Geometry.ImpositionState.IsPrintingInProgress = False
                ' Left returns the whole message when it has fewer than seven characters. For
                ' example, "Invalid PDF header" gives "invalid" and shows the damaged-file dialog,
                ' while other errors leave silently with the flag False.
                If Left(ex.Message, 7).ToLower = "invalid" Then
                    ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & " <" & BasePath _
            & "Sklp_LP_Zbs.pdf" & "> " & My.Resources.ResourceStrings.txt_Plik_uszkodzony1,
           My.Resources.ResourceStrings.txtOstrzezenie, "Buton_OK", "", "", "!"c, False)

                    App.Geometry.ImpositionState.IsPrintingInProgress = False
                    Exit Sub
                End If
            End Try
        Else
            App.Geometry.ImpositionState.IsPrintingInProgress = False
        End If
    End Sub

    ''' <summary>
    ''' Checks Arch.pdf the same way ValidateFirstTemplate checks its file, but creates no folder
    ''' first. Its results go to TopOuterMargin, BottomOuterMargin and HasUnsavedChanges.
    ''' </summary>
    Public Sub ValidateSecondTemplate()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Try

            ' Build failures are reported but do not stop the method; the existence test below
            ' decides what happens next.
            If Not File.Exists(BasePath & "Arch.pdf") Then BuildHeaderBarDocument()

        Catch ex As Exception

            ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_utworzyc_pliku & " <Arch.pdf>" & vbNewLine &
                             " UWAGA - Spr¾b pracowaã na innym Woluminie dyskowym", My.Resources.ResourceStrings.txtOstrzezenie, "Buton_OK", "", "", "!"c, False)

        End Try
        ' Starts True, and each failure path below sets it to False.
        App.Geometry.ImpositionState.HasUnsavedChanges = True
        If File.Exists(BasePath & "Arch.pdf") Then
            Try
                ' Create an instance of the PDFDocument object.
                Dim ImpArch As New PdfDocument(BasePath & "Arch.pdf")
                Dim mpage2 As Page
                Try
                    ' As in the first template check, only the exact encrypted-file message stops
                    ' here; other probe errors fall through to the import.
                    Dim pageCount As Integer = ImpArch.Pages.Count
                Catch ex2 As Exception
                    If ex2.Message = "PDF file is encrypted." Then
                        ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & " <" & BasePath _
                         & "Arch.pdf" & "> " & My.Resources.ResourceStrings.txt_Plik_zabezpieczony1,
                           My.Resources.ResourceStrings.txtOstrzezenie, "Buton_OK", "", "", "!"c, False)

                        App.Geometry.ImpositionState.HasUnsavedChanges = False
                        ImpArch = Nothing
                        Exit Sub
                    End If
                End Try

                ' Import a page.
                mpage2 = New ImportedPage(BasePath & "Arch.pdf", 1)
                ' Get the PDF file height and width in points.
                App.Geometry.ImpositionState.TopOuterMargin = mpage2.Dimensions.Width
                ' Width is stored in TopOuterMargin and height in BottomOuterMargin.
                App.Geometry.ImpositionState.BottomOuterMargin = mpage2.Dimensions.Height
                ' Either dimension being zero or negative means the size cannot be found, so the
                ' flag is cleared and the method exits.
                If App.Geometry.ImpositionState.TopOuterMargin <= 0 Or App.Geometry.ImpositionState.BottomOuterMargin <= 0 Then
                    ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & " <" & BasePath _
                  & "Arch.pdf" & "> " & My.Resources.ResourceStrings.txt_Nie_mozna_ustalic_rozmiaru1,
                 My.Resources.ResourceStrings.txtOstrzezenie, "Buton_OK", "", "", "!"c, False)

                    App.Geometry.ImpositionState.HasUnsavedChanges = False
                    ImpArch = Nothing
                    Exit Sub
                Else
                    If App.Geometry.ImpositionState.TopOuterMargin > 0 And App.Geometry.ImpositionState.BottomOuterMargin > 0 Then
                        ' Both dimensions are positive here, so the flag keeps its True value.
                        App.Geometry.ImpositionState.HasUnsavedChanges = True
                    Else
                        App.Geometry.ImpositionState.HasUnsavedChanges = False
                    End If
                End If
            Catch ex2 As Exception
                ' As for the first template, only "invalid" messages show the damaged-file
                ' warning; any error clears the flag.
                App.Geometry.ImpositionState.HasUnsavedChanges = False
                ' For example, a message of "INVALID xref" also matches, because the first seven
                ' characters are lower-cased before comparing.
                If Left(ex2.Message, 7).ToLower = "invalid" Then
                    ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & " <" & BasePath _
                  & "Arch.pdf" & "> " & My.Resources.ResourceStrings.txt_Plik_uszkodzony1,
                 My.Resources.ResourceStrings.txtOstrzezenie, "Buton_OK", "", "", "!"c, False)

                    App.Geometry.ImpositionState.HasUnsavedChanges = False
                    Exit Sub
                End If
            End Try
        Else
            ' No template file even after the build attempt, so the flag is cleared with no
            ' message.
            App.Geometry.ImpositionState.HasUnsavedChanges = False
        End If
    End Sub

End Module
End Namespace
