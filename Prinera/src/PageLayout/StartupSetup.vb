Namespace PageLayout
Module StartupSetup
    Public ProjectsLoaded As Boolean = False
    Public LastSetupMessage As String
    Public StartupFlag As Boolean = False
    Public ResourcesChecked As Boolean = False
    '  Set when a reinstall is detected (the demo key was authenticated before); it keeps the demo lock on.
    Public InstalacjaWykryta As Boolean = False

    Public RecentPdfButtons(21) As DevComponents.DotNetBar.ButtonItem
    Public RecentPrButtons(21) As DevComponents.DotNetBar.ButtonItem

    Public Sub PrepareFolders()

        Try
            If System.IO.Directory.Exists(SettingsExport.SettingsExporter.BasePath & "PRESET") And Not System.IO.Directory.Exists(SettingsExport.SettingsExporter.BasePath & "PRESET2") Then
                Rename(SettingsExport.SettingsExporter.BasePath & "PRESET", SettingsExport.SettingsExporter.BasePath & "PRESET2")
            End If
        Catch ex As Exception

        End Try

        Try
            If Not System.IO.Directory.Exists(SettingsExport.SettingsExporter.BasePath & "ORIGINAL_SIZE") Then System.IO.Directory.CreateDirectory(SettingsExport.SettingsExporter.BasePath & "ORIGINAL_SIZE")
            If Not System.IO.Directory.Exists(SettingsExport.SettingsExporter.BasePath & "IS") Then System.IO.Directory.CreateDirectory(SettingsExport.SettingsExporter.BasePath & "IS")
            If Not System.IO.Directory.Exists(SettingsExport.SettingsExporter.BasePath & "TIFF") Then System.IO.Directory.CreateDirectory(SettingsExport.SettingsExporter.BasePath & "TIFF")
            If Not System.IO.Directory.Exists(SettingsExport.SettingsExporter.BasePath & "PRESET2") Then System.IO.Directory.CreateDirectory(SettingsExport.SettingsExporter.BasePath & "PRESET2")

            If Not System.IO.Directory.Exists(SettingsExport.SettingsExporter.BasePath & "z1") Then System.IO.Directory.CreateDirectory(SettingsExport.SettingsExporter.BasePath & "z1")
            If Not System.IO.Directory.Exists(SettingsExport.SettingsExporter.BasePath & "TMP") Then System.IO.Directory.CreateDirectory(SettingsExport.SettingsExporter.BasePath & "TMP")
            If Not System.IO.Directory.Exists(SettingsExport.SettingsExporter.BasePath & "PDF_input") Then System.IO.Directory.CreateDirectory(SettingsExport.SettingsExporter.BasePath & "PDF_input")
            If Not System.IO.Directory.Exists(SettingsExport.SettingsExporter.BasePath & "ML_CODE") Then System.IO.Directory.CreateDirectory(SettingsExport.SettingsExporter.BasePath & "ML_CODE")
        Catch ex As Exception


            SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtError1FormGlowna_load, My.Resources.ResourceStrings.txtOstrzezenie, "Error::FormGlowna_load()-22", "", "", "!"c, False)

        End Try

        ' usuwanie PDF.bkp
        Try
            Dim enlTry As String
            For Each enlTry In System.IO.Directory.GetFiles(SettingsExport.SettingsExporter.BasePath & "PDF_input", "*.PDF.bkp")
                Try
                    System.IO.File.Delete(enlTry)
                Catch ex As Exception
                End Try
            Next
        Catch ex As System.IO.DirectoryNotFoundException
            Console.WriteLine(ex.Message)
        End Try


        If (System.IO.Directory.Exists(SettingsExport.SettingsExporter.BasePath & "ORIGINAL_SIZE\")) Then
            Try
                Dim enlTry As String
                For Each enlTry In System.IO.Directory.GetFiles(SettingsExport.SettingsExporter.BasePath & "ORIGINAL_SIZE\", "*.PDF.bkp")
                    Try
                        System.IO.File.Delete(enlTry)
                    Catch ex As Exception
                    End Try
                Next
            Catch ex As System.IO.DirectoryNotFoundException

            End Try
        End If


    End Sub

    Public Sub DownloadResources()
        ' Rozpakowanie programów z plików ZIP

        Dim Bik As String = ""

        Try


            Bik = SettingsExport.SettingsExporter.BasePath & "Bik" & Rnd(10) & Rnd(10) & Rnd(10)
            Do Until Not System.IO.Directory.Exists(Bik)
                Bik = SettingsExport.SettingsExporter.BasePath & "Bik" & Rnd(10) & Rnd(10) & Rnd(10)
            Loop

            System.IO.Compression.ZipFile.ExtractToDirectory("IMP_4.0.zip", Bik)

            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "info.ini") Then
                System.IO.File.Move(Bik & "\" & "info.ini", SettingsExport.SettingsExporter.BasePath & "info.ini")
            End If


            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "tiff1.tif") Then
                System.IO.File.Move(Bik & "\" & "tiff1.tif", SettingsExport.SettingsExporter.BasePath & "tiff1.tif")
            End If

            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "z_hot_folders.zip") Then
                System.IO.File.Move(Bik & "\" & "z_hot_folders.zip", SettingsExport.SettingsExporter.BasePath & "z_hot_folders.zip")
            End If

            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "convert.exe") Then
                System.IO.File.Move(Bik & "\" & "convert.exe", SettingsExport.SettingsExporter.BasePath & "convert.exe")
            End If

            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "RELEASE.DLL") Then
                System.IO.File.Move(Bik & "\" & "RELEASE.DLL", SettingsExport.SettingsExporter.BasePath & "RELEASE.DLL")
            End If

            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "cmyk.icc") Then
                System.IO.File.Move(Bik & "\" & "cmyk.icc", SettingsExport.SettingsExporter.BasePath & "cmyk.icc")
            End If

            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "psmMerge.exe") Then
                System.IO.File.Move(Bik & "\" & "psmMerge.exe", SettingsExport.SettingsExporter.BasePath & "psmMerge.exe")
            End If

            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "7z.dll") Then
                System.IO.File.Move(Bik & "\" & "7z.dll", SettingsExport.SettingsExporter.BasePath & "7z.dll")
            End If

            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "Siatka_milimetrowa.pdf") Then
                System.IO.File.Move(Bik & "\" & "Siatka_milimetrowa.pdf", SettingsExport.SettingsExporter.BasePath & "Siatka_milimetrowa.pdf")
            End If

            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "Siatka_centymetrowa.pdf") Then
                System.IO.File.Move(Bik & "\" & "Siatka_centymetrowa.pdf", SettingsExport.SettingsExporter.BasePath & "Siatka_centymetrowa.pdf")
            End If


            If Not System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\7z.dll") Then
                System.IO.File.Copy(SettingsExport.SettingsExporter.BasePath & "7z.dll", System.Windows.Forms.Application.StartupPath & "\7z.dll")
            End If

            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "MX8V" & My.Resources.ResourceStrings.txtSiatka_milimetrowa & ".pdf") Then
                System.IO.File.Move(Bik & "\" & "MX8VSiatka_milimetrowa.pdf", SettingsExport.SettingsExporter.BasePath & "MX8V" & My.Resources.ResourceStrings.txtSiatka_milimetrowa & ".pdf")
            End If

            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "MX8V" & My.Resources.ResourceStrings.txtSiatka_centymetrowa & ".pdf") Then
                System.IO.File.Move(Bik & "\" & "MX8VSiatka_centymetrowa.pdf", SettingsExport.SettingsExporter.BasePath & "MX8V" & My.Resources.ResourceStrings.txtSiatka_centymetrowa & ".pdf")
            End If


        Catch ex As Exception

        Finally
            If Bik <> "" AndAlso System.IO.Directory.Exists(Bik) Then System.IO.Directory.Delete(Bik, True)
        End Try

        If Not System.IO.Directory.Exists(SettingsExport.SettingsExporter.BasePath & "PDF_input") Then System.IO.Directory.CreateDirectory(SettingsExport.SettingsExporter.BasePath & "PDF_input")


        ' Pobieranie plików narzędzi programowych
        Try
            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "info.ini") Then My.Computer.Network.DownloadFile("https://downloads.example/download/info.ini", SettingsExport.SettingsExporter.BasePath & "info.ini")
        Catch EX As Exception
        End Try

        Try
            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "info.ini") Then My.Computer.Network.DownloadFile("https://www.downloads.example/download/info.ini", System.IO.Path.Combine(SettingsExport.SettingsExporter.BasePath & "info.ini"), "YOUR_USERNAME", "YOUR_PASSWORD", False, 1500, True)
        Catch EX As Exception
        End Try

        Try
            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "tiff1.tif") Then My.Computer.Network.DownloadFile("https://downloads.example/download/tiff1.tif", SettingsExport.SettingsExporter.BasePath & "tiff1.tif")
        Catch EX As Exception
        End Try

        Try
            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "tiff1.tif") Then My.Computer.Network.DownloadFile("https://www.downloads.example/download/tiff1.tif", System.IO.Path.Combine(SettingsExport.SettingsExporter.BasePath & "tiff1.tif"), "YOUR_USERNAME", "YOUR_PASSWORD", False, 1500, True)
        Catch EX As Exception
        End Try

        Try
            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "z_hot_folders.zip") Then My.Computer.Network.DownloadFile("https://downloads.example/download/z_hot_folders.zip", SettingsExport.SettingsExporter.BasePath & "z_hot_folders.zip")
        Catch EX As Exception
        End Try

        Try
            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "z_hot_folders.zip") Then My.Computer.Network.DownloadFile("https://www.downloads.example/download/z_hot_folders.zip", System.IO.Path.Combine(SettingsExport.SettingsExporter.BasePath & "z_hot_folders.zip"), "YOUR_USERNAME", "YOUR_PASSWORD", False, 1500, True)
        Catch EX As Exception
        End Try

        Try
            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "convert.exe") Then My.Computer.Network.DownloadFile("https://downloads.example/download/convert.exe", SettingsExport.SettingsExporter.BasePath & "convert.exe")
        Catch EX As Exception
        End Try

        Try
            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "convert.exe") Then My.Computer.Network.DownloadFile("https://www.downloads.example/download/convert.exe", System.IO.Path.Combine(SettingsExport.SettingsExporter.BasePath & "convert.exe"), "YOUR_USERNAME", "YOUR_PASSWORD", False, 1500, True)
        Catch EX As Exception
        End Try

        Try
            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "RELEASE.DLL") Then My.Computer.Network.DownloadFile("https://downloads.example/download/RELEASE.DLL", SettingsExport.SettingsExporter.BasePath & "RELEASE.DLL")
        Catch EX As Exception
        End Try

        Try
            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "RELEASE.DLL") Then My.Computer.Network.DownloadFile("https://www.downloads.example/download/RELEASE.DLL", System.IO.Path.Combine(SettingsExport.SettingsExporter.BasePath & "RELEASE.DLL"), "YOUR_USERNAME", "YOUR_PASSWORD", False, 1500, True)
        Catch EX As Exception
        End Try

        Try
            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "cmyk.icc") Then My.Computer.Network.DownloadFile("https://downloads.example/download/cmyk.icc", SettingsExport.SettingsExporter.BasePath & "cmyk.icc")
        Catch EX As Exception
        End Try

        Try
            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "cmyk.icc") Then My.Computer.Network.DownloadFile("https://www.downloads.example/download/cmyk.icc", System.IO.Path.Combine(SettingsExport.SettingsExporter.BasePath & "cmyk.icc"), "YOUR_USERNAME", "YOUR_PASSWORD", False, 1500, True)
        Catch EX As Exception
        End Try

        Try
            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "psmMerge.exe") Then My.Computer.Network.DownloadFile("https://downloads.example/download/psmMerge.exe", SettingsExport.SettingsExporter.BasePath & "psmMerge.exe")
        Catch EX As Exception
        End Try

        Try
            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "psmMerge.exe") Then My.Computer.Network.DownloadFile("https://www.downloads.example/download/psmMerge.exe", System.IO.Path.Combine(SettingsExport.SettingsExporter.BasePath & "psmMerge.exe"), "YOUR_USERNAME", "YOUR_PASSWORD", False, 1500, True)
        Catch EX As Exception
        End Try

        Try
            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "7z.dll") Then My.Computer.Network.DownloadFile("https://downloads.example/download/7z.dll", SettingsExport.SettingsExporter.BasePath & "7z.dll")
        Catch EX As Exception
        End Try

        Try
            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "7z.dll") Then My.Computer.Network.DownloadFile("https://www.downloads.example/download/7z.dll", System.IO.Path.Combine(SettingsExport.SettingsExporter.BasePath & "7z.dll"), "YOUR_USERNAME", "YOUR_PASSWORD", False, 1500, True)
        Catch EX As Exception
        End Try

        Try
            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "MX8V" & My.Resources.ResourceStrings.txtSiatka_milimetrowa & ".pdf") Then My.Computer.Network.DownloadFile("https://downloads.example/download/MX8VSiatka_milimetrowa.pdf", SettingsExport.SettingsExporter.BasePath & "MX8V" & My.Resources.ResourceStrings.txtSiatka_milimetrowa & ".pdf")
        Catch EX As Exception
        End Try

        Try
            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "MX8V" & My.Resources.ResourceStrings.txtSiatka_milimetrowa & ".pdf") Then My.Computer.Network.DownloadFile("https://www.downloads.example/download/MX8VSiatka_milimetrowa.pdf", System.IO.Path.Combine(SettingsExport.SettingsExporter.BasePath & "MX8V" & My.Resources.ResourceStrings.txtSiatka_milimetrowa & ".pdf"), "YOUR_USERNAME", "YOUR_PASSWORD", False, 1500, True)
        Catch EX As Exception
        End Try

        Try
            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "MX8V" & My.Resources.ResourceStrings.txtSiatka_centymetrowa & ".pdf") Then My.Computer.Network.DownloadFile("https://downloads.example/download/MX8VSiatka_centymetrowa.pdf", SettingsExport.SettingsExporter.BasePath & "MX8V" & My.Resources.ResourceStrings.txtSiatka_centymetrowa & ".pdf")
        Catch EX As Exception
        End Try

        Try
            If Not System.IO.File.Exists(SettingsExport.SettingsExporter.BasePath & "MX8V" & My.Resources.ResourceStrings.txtSiatka_centymetrowa & ".pdf") Then My.Computer.Network.DownloadFile("https://www.downloads.example/download/MX8VSiatka_centymetrowa.pdf", System.IO.Path.Combine(SettingsExport.SettingsExporter.BasePath & "MX8V" & My.Resources.ResourceStrings.txtSiatka_centymetrowa & ".pdf"), "YOUR_USERNAME", "YOUR_PASSWORD", False, 1500, True)
        Catch EX As Exception
        End Try


    End Sub

    Public Sub BuildRecentProjectMenu(trr As String)

        Dim plik As String = SettingsExport.SettingsExporter.BasePath & "LAST_RED.PR"
        Dim odcziyt As New System.IO.StreamReader(plik)
        Dim enl1(20) As String


        Try
            Form_Glowna.Button_WczytajPR.SubItems.Clear()
            enl1(0) = trr
            Dim PodzielStringa0() As String = enl1(0).Split("#"c)

            For enl0 = 1 To 20
                enl1(enl0) = odcziyt.ReadLine

                If trr = enl1(enl0) Then
                    enl1(enl0) = ""

                End If

                If enl1(enl0) Is Nothing Then
                    enl1(enl0) = ""
                End If

                Dim PodzielString As String() = enl1(enl0).Split("#"c)

                If PodzielStringa0(0) = PodzielString(0) Then
                    enl1(enl0) = ""
                End If

            Next

            For enl0 = 0 To 19
                If enl1(enl0) <> "" Then
                    Dim PodzielString As String() = enl1(enl0).Split("#"c)
                    If PodzielString(0) <> "" Then
                        RecentPrButtons(enl0 + 1) = New DevComponents.DotNetBar.ButtonItem("cmd3flie_" & enl0 + 1, PodzielString(0)) With {.ColorTable = DevComponents.DotNetBar.eButtonColor.Orange}

                        RecentPrButtons(enl0 + 1).Command = Form_Glowna.CMD_WczytajPlikzLastPROJEKT
                        RecentPrButtons(enl0 + 1).CommandParameter = enl1(enl0).ToString
                        RecentPrButtons(enl0 + 1).SymbolSize = 10

                        If PodzielString.Length > 1 Then
                            RecentPrButtons(enl0 + 1).Symbol = "59413"
                        Else
                            RecentPrButtons(enl0 + 1).Symbol = "59420"
                        End If

                        Form_Glowna.Button_WczytajPR.SubItems.Add(RecentPrButtons(enl0 + 1))
                    End If
                End If

            Next

            odcziyt.Close()
        Catch ex As Exception


            odcziyt.Close()

        End Try

        If Form_Glowna.Button_WczytajPR.SubItems.Count > 0 Then

            RecentPrButtons(21) = New DevComponents.DotNetBar.ButtonItem("cmd3flie_" & 21, My.Resources.ResourceStrings.txtUsun_niedostepne) With {.ColorTable = DevComponents.DotNetBar.eButtonColor.Orange}
            RecentPrButtons(21).BeginGroup = True
            RecentPrButtons(21).Symbol = "61108"
            RecentPrButtons(21).SymbolSize = 10
            RecentPrButtons(21).Command = Form_Glowna.CMD_UsunNiedostepnePRzlisty
            Form_Glowna.Button_WczytajPR.SubItems.Add(RecentPrButtons(21))
        End If


        Dim zapis As New System.IO.StreamWriter(plik) ' To skasuje cały plik.
        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            For enl0 = 0 To 19
                Try
                    If enl1(enl0) <> "" Then
                        zapis.WriteLine(enl1(enl0))
                    End If
                Catch ex1 As Exception
                End Try
            Next

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
        End Try
        zapis.Close()

    End Sub

    Public Sub BuildRecentPdfMenu(trr As String)

        Dim plik As String = SettingsExport.SettingsExporter.BasePath & "LAST.PDF"
        Dim odcziyt As New System.IO.StreamReader(plik)
        Dim enl1(20) As String


        Try
            Form_Glowna.Button_WczytajPDF.SubItems.Clear()

            enl1(0) = trr


            For enl0 = 1 To 20
                enl1(enl0) = odcziyt.ReadLine

                If trr = enl1(enl0) Then
                    enl1(enl0) = ""
                End If

                If enl1(enl0) Is Nothing Then
                    enl1(enl0) = ""
                End If

            Next

            For enl0 = 0 To 19
                If enl1(enl0) <> "" Then
                    Dim PodzielString As String() = enl1(enl0).Split("#"c)
                    If PodzielString(0) <> "" Then
                        RecentPdfButtons(enl0 + 1) = New DevComponents.DotNetBar.ButtonItem("cmd2flie_" & enl0 + 1, PodzielString(0)) With {.ColorTable = DevComponents.DotNetBar.eButtonColor.Orange}

                        RecentPdfButtons(enl0 + 1).Command = Form_Glowna.CMD_WczytajPlikzLastPDFFIle
                        RecentPdfButtons(enl0 + 1).CommandParameter = enl1(enl0).ToString
                        RecentPdfButtons(enl0 + 1).SymbolSize = 10

                        If PodzielString.Length > 1 Then
                            RecentPdfButtons(enl0 + 1).Symbol = "59413"
                        Else
                            RecentPdfButtons(enl0 + 1).Symbol = "59420"
                        End If

                        Form_Glowna.Button_WczytajPDF.SubItems.Add(RecentPdfButtons(enl0 + 1))
                    End If
                End If

            Next

            odcziyt.Close()
        Catch ex As Exception


            odcziyt.Close()

        End Try

        If Form_Glowna.Button_WczytajPDF.SubItems.Count > 0 Then

            RecentPdfButtons(21) = New DevComponents.DotNetBar.ButtonItem("cmd2flie_" & 21, My.Resources.ResourceStrings.txtUsun_niedostepne) With {.ColorTable = DevComponents.DotNetBar.eButtonColor.Orange}
            RecentPdfButtons(21).BeginGroup = True
            RecentPdfButtons(21).Symbol = "61108"
            RecentPdfButtons(21).SymbolSize = 10
            RecentPdfButtons(21).Command = Form_Glowna.CMD_UsunNiedostepnePDFzlisty
            Form_Glowna.Button_WczytajPDF.SubItems.Add(RecentPdfButtons(21))
        End If


        Dim zapis As New System.IO.StreamWriter(plik) ' To skasuje cały plik.
        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            For enl0 = 0 To 19
                Try
                    If enl1(enl0) <> "" Then
                        zapis.WriteLine(enl1(enl0))
                    End If
                Catch ex1 As Exception
                End Try
            Next

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
        End Try
        zapis.Close()

    End Sub


End Module
End Namespace
