Imports System.IO
Imports ceTe.DynamicPDF.Merger
Imports DevComponents.DotNetBar.Controls
Imports App.Geometry

Namespace SettingsExport
Partial Module SettingsExporter

    Public Producent As String

    ''' <summary>
    ''' Reads a property, named by a string-table entry, from the clicked item, whose last character
    ''' selects paper 1 or 2. The item's size goes temporarily into the paper width/height fields,
    ''' an imposition runs, and then the old field values and switch state are put back. For
    ''' example, text starting "320x450" ending in 1 gives width 320 and height 450; ending in 2
    ''' gives width 450 and height 320.
    ''' </summary>
    Public Sub OnPaperSizeItemClick(ByVal d As Object, ByVal e As EventArgs)
        PaperName = CallByName(d, StringTable.StringTable.LookupString(44474), CallType.Get).ToString
        ' Right returns a one-character string that is converted implicitly to Integer, so a
        ' non-digit last character makes this conversion throw.
        Dim Nr_Papieru As Integer = Right(PaperName, 1)
        ' The switch's original state is kept so it can be restored after the imposition, even
        ' though it is forced on below.
        Dim WartoscStaraCyfraDoDrukowac As Boolean = Form_Glowna.SB_PZ_CyfraPapier.Value
        If Form_Glowna.SB_PZ_CyfraPapier.Value = False Then Form_Glowna.SB_PZ_CyfraPapier.Value = True
        Dim Papier_Gorny_sz As Single = Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value
        Dim Papier_Gorny_wys As Single = Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value
        ' Only the first space-separated token is split on "x", so Rozmiar(0) and Rozmiar(1) are
        ' the two numbers before and after the "x".
        Dim Rozmiar As String() = CallByName(d, StringTable.StringTable.LookupString(44474), CallType.Get).ToString.Split()(0).ToString.Split("x")

        ' This flag stays True after the method returns, and the DecorateWith methods below test
        ' it.
        ImpositionState.IsSplitPages = True
        'Jeżeli Papier jest oznaczony jako Górny (czyli 1) wstawia jego rozmiar do pól Górni
        If Nr_Papieru = 1 Then
            Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value = CInt(Val(Rozmiar(0)))
            Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value = CInt(Val(Rozmiar(1)))
        End If
        ' Paper 2 swaps the two numbers. Any other number leaves the fields unchanged, and the
        ' imposition then runs with the current values.
        If Nr_Papieru = 2 Then
            Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value = CInt(Val(Rozmiar(1)))
            Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value = CInt(Val(Rozmiar(0)))
        End If
        Form_Glowna.Refresh()
        ' The fields are restored right after this call, so the imposition must read the temporary
        ' size during PerformClick itself.
        Form_Glowna.ButtonX3_WykonajImpozycje.PerformClick()
        Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value = Papier_Gorny_sz
        Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value = Papier_Gorny_wys
        Form_Glowna.SB_PZ_CyfraPapier.Value = WartoscStaraCyfraDoDrukowac

    End Sub
    ''' <summary>
    ''' Re-lays out the grid to fill the form and scrolls back to the saved row index, shifted by
    ''' wartosc_korekty.
    ''' </summary>
    Public Sub DockGridAndRestoreScroll(ByVal Datagrid As DataGridViewX, wartosc_korekty As Integer)
        Datagrid.Dock = DockStyle.Top

        Datagrid.Height = Form_Glowna.Height
        Datagrid.Dock = DockStyle.Fill
        Datagrid.Update()
        ' Setting the first displayed row on an empty grid would fail, so the scroll is skipped
        ' then.
        If Datagrid.RowCount > 0 Then
            Try
                ' For example, a saved index of 10 with a correction of -1 shows row 9. An index
                ' outside the valid rows throws, and the grid falls back to row 0.
                Datagrid.FirstDisplayedScrollingRowIndex = SavedScrollIndex + wartosc_korekty
            Catch ex As Exception
                Datagrid.FirstDisplayedScrollingRowIndex = 0
            End Try

        End If

    End Sub
    ''' <summary>
    ''' Returns True only if a Draw call succeeds. An empty document, or an output file that stays
    ''' locked, returns False without writing anything.
    ''' </summary>
    Public Function SaveDocument(ByVal doc As ceTe.DynamicPDF.Document, sciezka_zapisu As String, compression As Boolean) As Boolean
        Dim result As Boolean
        If doc.Pages.Count > 0 Then
            result = False

            ' The flag is raised before the loop. The loop ends when TryPrepareOutputFile returns
            ' True, or when a failed attempt leaves the flag True. It only retries after a failed
            ' attempt that cleared the flag.
            ImpositionState.IsOutputFileLocked = True
            Do Until ImpositionState.TryPrepareOutputFile(sciezka_zapisu)
                If ImpositionState.IsOutputFileLocked = True Then Exit Do
            Loop

            Dim optymalizacja As New ceTe.DynamicPDF.DocumentOptimization(compression)
            doc.Optimization = optymalizacja

            ' Disk buffering uses the BasePath folder, which CleanOutputDirectory creates if it is
            ' missing.
            Dim buforowanie As New ceTe.DynamicPDF.DiskBufferingOptions() With {.Enabled = True, .Location = BasePath & "\"}
            doc.DiskBuffering = buforowanie
            doc.Producer = Producent
            doc.Creator = CreatorName

            ' Each empty metadata box falls back to the output file name, e.g. "out\job.pdf" gives
            ' "job.pdf".
            If Form_Opcje.TextBoxX_Autor.Text <> "" Then doc.Author = Form_Opcje.TextBoxX_Autor.Text Else doc.Author = IO.Path.GetFileName(sciezka_zapisu)
            If Form_Opcje.TextBoxX_Tytul.Text <> "" Then doc.Title = Form_Opcje.TextBoxX_Tytul.Text Else doc.Title = IO.Path.GetFileName(sciezka_zapisu)
            If Form_Opcje.TextBoxX_Temat.Text <> "" Then doc.Subject = Form_Opcje.TextBoxX_Temat.Text Else doc.Subject = IO.Path.GetFileName(sciezka_zapisu)
            If Form_Opcje.TextBoxX_Keywords.Text <> "" Then doc.Keywords = Form_Opcje.TextBoxX_Keywords.Text Else doc.Keywords = IO.Path.GetFileName(sciezka_zapisu)
            ' Linearization is only ever switched on here; an earlier format already set on the
            ' same document is not cleared.
            If Form_Opcje.SB_Linearyzacja.Value = True Then doc.PdfFormat = ceTe.DynamicPDF.PdfFormat.Linearized

            ' Drawing happens only when the preparation loop left the flag False; otherwise result
            ' stays False.
            If ImpositionState.IsOutputFileLocked = False Then
                If compression = True Then
                    Try
                        doc.Draw(sciezka_zapisu)
                        result = True
                    Catch ex As Exception
                        ' A failed compressed write is retried once without compression. Only a
                        ' second failure shows the dialog. The changed parameter is local and does
                        ' not reach the caller.
                        compression = False
                        optymalizacja = New ceTe.DynamicPDF.DocumentOptimization(compression)
                        doc.Optimization = optymalizacja
                        Try
                            doc.Draw(sciezka_zapisu)
                            result = True
                        Catch ex2 As Exception
                            ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_poprawnie_zapisac_pliku & vbCrLf & sciezka_zapisu & vbCrLf & ex2.Message.ToString, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "!"c, False)
                            result = False
                        End Try
                    End Try
                Else
                    Try
                        doc.Draw(sciezka_zapisu)
                        result = True
                    Catch ex As Exception
                        ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_poprawnie_zapisac_pliku & vbCrLf & sciezka_zapisu & vbCrLf & ex.Message.ToString, My.Resources.ResourceStrings.txtKomunikat, "", "", "", "!"c, False)
                        result = False
                    End Try
                End If
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' Unlike SaveDocument, this method sets no optimization, buffering or metadata and does not
    ''' check the page count before drawing.
    ''' </summary>
    Public Function SaveAndOpenDocument(ByVal doc As ceTe.DynamicPDF.Document, sciezka_zapisu As String) As Boolean
        Dim result As Boolean = False

        ImpositionState.IsOutputFileLocked = True
        Do Until ImpositionState.TryPrepareOutputFile(sciezka_zapisu)
            If ImpositionState.IsOutputFileLocked = True Then Exit Do
        Loop

        If Form_Opcje.SB_Linearyzacja.Value = True Then doc.PdfFormat = ceTe.DynamicPDF.PdfFormat.Linearized

        If ImpositionState.IsOutputFileLocked = False Then
            Try
                doc.Draw(sciezka_zapisu)
                result = True
            Catch ex As Exception
                ' On failure the method returns here, so neither the folder nor the file below is
                ' opened.
                ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_poprawnie_zapisac_pliku & vbCrLf & sciezka_zapisu & StringTable.StringTable.LookupString(163716), My.Resources.ResourceStrings.txtKomunikat, "", "", "", "!"c, False)
                result = False
                Return result
            End Try
        End If

        ' This is reached both after a successful Draw and when the file stayed locked and nothing
        ' was drawn; in the locked case result is False.
        Process.Start(IO.Path.GetDirectoryName(sciezka_zapisu), True)

        ' The opened path is rebuilt from the folder, the base name, OutputFileSuffix and a
        ' string-table ending. For example, "out\job.pdf" becomes "out\job" plus the suffix and
        ' ending, not necessarily the file just drawn.
        Process.Start(IO.Path.GetDirectoryName(sciezka_zapisu) & "\" & IO.Path.GetFileNameWithoutExtension(sciezka_zapisu) & OutputFileSuffix & StringTable.StringTable.LookupString(43468))

        Return result
    End Function

    ''' <summary>
    ''' Makes sure the BasePath folder exists, then deletes every "*.Prinera" file in it. Any
    ''' exception stops the deletion silently, leaving the remaining files in place.
    ''' </summary>
    Public Sub CleanOutputDirectory()
        If Not Directory.Exists(BasePath & "\") Then
            Directory.CreateDirectory(BasePath & "\")
        End If

        Try
            Dim pliki() As String = Directory.GetFiles(BasePath & "\", "*.Prinera")
            For Each plik As String In pliki
                File.Delete(plik)
            Next
        Catch ex As Exception

        End Try
    End Sub
    Public Sub DecorateWithPrimaryArea(strona As ceTe.DynamicPDF.Page)
        ' Not binds before And, and And before Or, so this reads as "decorations off, or split
        ' pages set".
        If Not DecorationsEnabled Or DecorationsEnabled And ImpositionState.IsSplitPages Then
            ' Draws five pairs of page diagonals, inset 5 points, each line in a random CMYK color
            ' from Rnd with a positive argument. Each pair overdraws the previous one.
            For x As Integer = 1 To 5
                Dim myCmykColorPoczatek As New ceTe.DynamicPDF.CmykColor(Rnd(1.0F), Rnd(1.0F), Rnd(1.0F), Rnd(1.0F))
                Dim myCmykColorKoniec As New ceTe.DynamicPDF.CmykColor(Rnd(1.0F), Rnd(1.0F), Rnd(1.0F), Rnd(1.0F))

                strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(5, 5, strona.Dimensions.Width - 5, strona.Dimensions.Height - 5, 1, myCmykColorPoczatek, ceTe.DynamicPDF.LineStyle.Solid))
                strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(strona.Dimensions.Width - 5, 5, 5, strona.Dimensions.Height - 5, 1, myCmykColorKoniec, ceTe.DynamicPDF.LineStyle.Solid))
            Next

            If Not PrimaryPageArea Is Nothing Then
                ' Together with the next test, this covers every page: a square page takes the
                ' second branch. The area becomes a square matching the page's shorter side.
                If strona.Dimensions.Width > strona.Dimensions.Height Then
                    PrimaryPageArea.Width = strona.Dimensions.Height
                    PrimaryPageArea.Height = strona.Dimensions.Height
                End If
                If strona.Dimensions.Width <= strona.Dimensions.Height Then
                    PrimaryPageArea.Width = strona.Dimensions.Width
                    PrimaryPageArea.Height = strona.Dimensions.Width
                End If
                PrimaryPageArea.Angle = 0
                ' The area is centred on the page; for example, a 600x400 page gives a 400x400
                ' area at X=100, Y=0.
                PrimaryPageArea.X = (strona.Dimensions.Width - PrimaryPageArea.Width) / 2
                PrimaryPageArea.Y = (strona.Dimensions.Height - PrimaryPageArea.Height) / 2
                strona.Elements.Add(PrimaryPageArea)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same steps as DecorateWithPrimaryArea, but it sizes, centres and adds FirstImportedArea
    ''' instead.
    ''' </summary>
    Public Sub DecorateWithSecondaryArea(strona As ceTe.DynamicPDF.Page)
        If Not DecorationsEnabled Or DecorationsEnabled And ImpositionState.IsSplitPages Then
            For x As Integer = 1 To 5
                Dim myCmykColorPoczatek As New ceTe.DynamicPDF.CmykColor(Rnd(1.0F), Rnd(1.0F), Rnd(1.0F), Rnd(1.0F))
                Dim myCmykColorKoniec As New ceTe.DynamicPDF.CmykColor(Rnd(1.0F), Rnd(1.0F), Rnd(1.0F), Rnd(1.0F))

                strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(5, 5, strona.Dimensions.Width - 5, strona.Dimensions.Height - 5, 1, myCmykColorPoczatek, ceTe.DynamicPDF.LineStyle.Solid))
                strona.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(strona.Dimensions.Width - 5, 5, 5, strona.Dimensions.Height - 5, 1, myCmykColorKoniec, ceTe.DynamicPDF.LineStyle.Solid))
            Next
            ' Nothing beyond the diagonal lines is added when FirstImportedArea has not been set.
            If Not FirstImportedArea Is Nothing Then
                If strona.Dimensions.Width > strona.Dimensions.Height Then
                    FirstImportedArea.Width = strona.Dimensions.Height
                    FirstImportedArea.Height = strona.Dimensions.Height
                End If
                If strona.Dimensions.Width <= strona.Dimensions.Height Then
                    FirstImportedArea.Width = strona.Dimensions.Width
                    FirstImportedArea.Height = strona.Dimensions.Width
                End If
                FirstImportedArea.Angle = 0
                FirstImportedArea.X = (strona.Dimensions.Width - FirstImportedArea.Width) / 2
                FirstImportedArea.Y = (strona.Dimensions.Height - FirstImportedArea.Height) / 2
                strona.Elements.Add(FirstImportedArea)
            End If
        End If
    End Sub

End Module
End Namespace
