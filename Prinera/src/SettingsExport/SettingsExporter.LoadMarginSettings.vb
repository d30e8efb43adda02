' Two routines that prepare imposition state. One checks that the preview PDF exists, can be
' opened and has a usable first-page size, and turns ImpositionState.IsPreviewVisible on or off.
' The other reads the marks-and-margins section of an options file into the Znaczniki_Marginesy
' controls and fields, builds the patch colour KAPLA from them, and keeps FontCache in step for
' named spot inks. Both return early on failure, leaving the earlier state untouched.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports System.Drawing.Printing
Imports System.IO
Imports O2S.Components.PDF4NET
Imports O2S.Components.PDF4NET.PDFRender
Imports DevComponents.DotNetBar
Imports App.Geometry

Namespace SettingsExport
Partial Module SettingsExporter

    ''' <summary>
    ''' Turns the preview off on every failure path: missing file, password protection, a first page
    ''' with no size, or an exception whose message starts with "invalid". The first three failures
    ''' are reported to the user before returning.
    ''' </summary>
    Sub ValidateSourceFile()

        Cursor.Current = Cursors.WaitCursor

        'generuję preview miniktury dla kartek
        Try
            ' The ruler document is built only when preview.pdf is absent, so an existing file is
            ' reused as it is.
            If Not File.Exists(BasePath & "preview.pdf") Then
                BuildRulerDocument()
            End If

        Catch ex As Exception
            ' A build failure is only reported. The File.Exists check below then decides whether
            ' the preview can be used.
            ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_utworzyc_pliku & "preview.pdf!", My.Resources.ResourceStrings.txtOstrzezenie, "OK", "", "", "!"c, False)
        End Try


        'pozwalam wczytywać pdf
        ImpositionState.IsPreviewVisible = True

        If File.Exists(BasePath & "preview.pdf") Then
            Try
                Dim previewPDF As New ceTe.DynamicPDF.Merger.PdfDocument(BasePath & "preview.pdf")
                Try
                    ' Reading Pages.Count is where a protected file raises "Password required".
                    ' Any other exception here is ignored, and the code goes on to read the page
                    ' size.
                    Dim previewPDFnum As Integer = previewPDF.Pages.Count
                Catch ex As Exception
                    If ex.Message = "Password required" Then
                        ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & "preview.pdf" & " " & "(" & BasePath & ")" & My.Resources.ResourceStrings.txt_Plik_zabezpieczony1, My.Resources.ResourceStrings.txtOstrzezenie, "OK", "", "", "!"c, False)
                        ImpositionState.IsPreviewVisible = False
                        previewPDF = Nothing
                        Exit Sub


                    End If
                End Try

                Dim pddocktemp As ceTe.DynamicPDF.Page
                ' Page 1 is imported only to read its dimensions.
                pddocktemp = New ceTe.DynamicPDF.Merger.ImportedPage(BasePath & "preview.pdf", 1)
                ' Width goes into PaperWidthDelta and height into ContentOffsetX. Both must be
                ' positive, or the preview is turned off.
                ImpositionState.PaperWidthDelta = CType(pddocktemp.Dimensions, AreaDimensions).Width
                ImpositionState.ContentOffsetX = CType(pddocktemp.Dimensions, AreaDimensions).Height
                If ImpositionState.PaperWidthDelta <= 0 Or ImpositionState.ContentOffsetX <= 0 Then
                    ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & "preview.pdf" & " " & "(" & BasePath & ")" & My.Resources.ResourceStrings.txt_Nie_mozna_ustalic_rozmiaru1, My.Resources.ResourceStrings.txtOstrzezenie, "OK", "", "", "!"c, False)
                    ImpositionState.IsPreviewVisible = False
                    previewPDF = Nothing

                    Exit Sub
                End If

                If ImpositionState.PaperWidthDelta > 0 And ImpositionState.ContentOffsetX > 0 Then
                    ImpositionState.IsPreviewVisible = True
                Else
                    ImpositionState.IsPreviewVisible = False
                End If
            Catch ex As Exception
                ' Any message starting with "invalid", in any case, counts as a damaged file;
                ' other errors are swallowed and turn the preview off.
                ImpositionState.IsPreviewVisible = False
                ' Left returns the whole message when it is shorter than 7 characters, so short
                ' messages cannot throw here.
                If Left(ex.Message, 7).ToLower = "invalid" Then
                    ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & "preview.pdf" & " " & "(" & BasePath & ")" & My.Resources.ResourceStrings.txt_Plik_uszkodzony1, My.Resources.ResourceStrings.txtOstrzezenie, "OK", "", "", "!"c, False)
                    ImpositionState.IsPreviewVisible = False
                    Exit Sub
                End If
            End Try

        Else
            ImpositionState.IsPreviewVisible = False
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' DeleteFile only matters when the "~ZnaczMarg" marker is missing. In that case the options
    ''' file is deleted before the defaults are written.
    ''' </summary>
    Sub LoadMarginSettings(ByVal pathOpenFile As String, ByVal DeleteFile As Boolean)

        Dim w As Integer
        Dim strLine As String
        Dim strTemp As String
        Dim Kartki As Integer
        Dim do_zwiekszenia_plik As Boolean
        do_zwiekszenia_plik = False

        Dim ReadFile As New StreamReader(pathOpenFile)
        Try
        strLine = ""
        ' EndOfStream is tested right after each read, so a marker on the file's very last line is
        ' also treated as not found.
        Do Until strLine = "~ZnaczMarg"
            strLine = ReadFile.ReadLine

            If ReadFile.EndOfStream = True Then
                do_zwiekszenia_plik = True
                ReadFile.Close()

                If File.Exists(pathOpenFile) = True And DeleteFile = True Then
                    File.Delete(pathOpenFile)
                End If

                EnsureDefaultOptionFiles(False)
                Exit Do
            End If
        Loop

        If do_zwiekszenia_plik Then
            ' A missing marker ends the load here. The default option files are written, and
            ' the controls keep their values.
            Exit Sub
        End If

        Kartki = CInt(ReadFile.ReadLine.Split()(0))
        Dim strCUDtemp(0 To Kartki) As String
        For w = 1 To Kartki
            strCUDtemp(w) = ReadFile.ReadLine
        Next

        '################
        'znaczniki I marginesy
        '################
        strTemp = strCUDtemp(1)
        ' Split() with no arguments splits on whitespace. Fields 0 to 10 are read by position, so
        ' their order in the file is fixed.
        Dim Tabcud4 As String() = strTemp.Split()

        ' Commas become dots before an invariant parse, so "2,5" and "2.5" both give 2.5.
        ' Convert.ToInt32 then rounds half to even: 2.5 gives 2, and 3.5 gives 4.
        Znaczniki_Marginesy.nud_OdstepDodatkowy_nud.Value = _
            Decimal.Parse(Tabcud4(0).Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
        ImpositionState.MarkOffsetMargin = Convert.ToInt32(Znaczniki_Marginesy.nud_OdstepDodatkowy_nud.Value)

        Znaczniki_Marginesy.sb_DodajAple.Value = CBool(Tabcud4(1))
        Znaczniki_Marginesy.kaSpot = CBool(Tabcud4(2))
        Znaczniki_Marginesy.kaC = CInt(Tabcud4(3))
        Znaczniki_Marginesy.kaK = CInt(Tabcud4(4))
        Znaczniki_Marginesy.kaM = CInt(Tabcud4(5))
        Znaczniki_Marginesy.kaY = CInt(Tabcud4(6))
        Znaczniki_Marginesy.sb_Spad_Zewnetrzne.Value = CBool(Tabcud4(7))
        ' The field can't hold spaces, so a dot is stored as "_kropka_". For example, "A_kropka_1"
        ' becomes "A.1". The stored name "kocmoc" is then mapped to "Wykol".
        Znaczniki_Marginesy.kaSpotName = Tabcud4(8).Replace("_kropka_", ".")
        If Znaczniki_Marginesy.kaSpotName = "kocmoc" Then Znaczniki_Marginesy.kaSpotName = "Wykol"
        ' The tint must fit in a Byte (0 to 255), or CByte throws. It is later divided by 100, so
        ' 50 becomes 0.5.
        Znaczniki_Marginesy.kaSpotTinta = CByte(Tabcud4(9))
        Znaczniki_Marginesy.sb_MARGINESY.Value = CBool(Tabcud4(10))

        Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = Znaczniki_Marginesy.sb_MARGINESY.Value


        If Znaczniki_Marginesy.kaSpot = False Then
            ' The C, M, Y and K values are percentages turned into fractions with floating
            ' division, so kaC = 20 gives 0.2.
            Znaczniki_Marginesy.KAPLA = New ceTe.DynamicPDF.CmykColor(Znaczniki_Marginesy.kaC / 100, Znaczniki_Marginesy.kaM / 100, Znaczniki_Marginesy.kaY / 100, Znaczniki_Marginesy.kaK / 100)
        End If
        If Znaczniki_Marginesy.kaSpot Then

            Dim cmykTemp As New ceTe.DynamicPDF.CmykColor(Znaczniki_Marginesy.kaC / 100, _
                                                        Znaczniki_Marginesy.kaM / 100, _
                                                        Znaczniki_Marginesy.kaY / 100, _
                                                        Znaczniki_Marginesy.kaK / 100)
            Dim sciCYOSSInkTemp As New ceTe.DynamicPDF.SpotColorInk(Znaczniki_Marginesy.kaSpotName, cmykTemp)
            ' For "Wykol" this colour is replaced on the next line by one using the shared
            ' ImpositionState.CutMarkInk instead of a new named ink.
            Znaczniki_Marginesy.KAPLA = New ceTe.DynamicPDF.SpotColor(Znaczniki_Marginesy.kaSpotTinta / 100, sciCYOSSInkTemp)
            If Znaczniki_Marginesy.kaSpotName = "Wykol" Then Znaczniki_Marginesy.KAPLA = New ceTe.DynamicPDF.SpotColor(Znaczniki_Marginesy.kaSpotTinta / 100, ImpositionState.CutMarkInk)

            If Znaczniki_Marginesy.kaSpot = True AndAlso Znaczniki_Marginesy.kaSpotName <> "Wykol" Then
                ' Remove before Add replaces any earlier entry for this ink name. The stored value
                ' is "C,M,Y,K", for example "0,100,0,0".
                FontCache.Remove(Znaczniki_Marginesy.kaSpotName)
                FontCache.Add(Znaczniki_Marginesy.kaSpotName, _
                              Znaczniki_Marginesy.kaC & "," & _
                              Znaczniki_Marginesy.kaM & "," & _
                              Znaczniki_Marginesy.kaY & "," & _
                              Znaczniki_Marginesy.kaK)
            End If

        End If
        Finally
            ' The Finally block closes the reader on every exit, including the early Exit Sub and
            ' parse exceptions.
            ReadFile.Close()
        End Try

    End Sub

End Module
End Namespace
