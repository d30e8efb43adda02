' Loads marker settings from text files into shared arrays and form controls, shows a reusable
' modal message box, and writes a settings file. Each loader finds a marker line, reads a count
' from the line after it, buffers that many lines into a 1-based array, then splits each line on
' whitespace and assigns fields by position. LoadUchidaNames copies Znaczniki_UCHIDA.UCHIDA_Nazwa
' onto button captions, and only LoadUchidaMarkers fills those names here, so it must run first.
' SaveSettings hands an open writer to WriteHeader and reports failures through ShowMessageDialog.
Imports System.IO

Namespace SettingsExport
Partial Module SettingsExporter
    ''' <summary>
    ''' Configures the same DialogForm instance on every call and returns its DialogResult as an
    ''' Integer. A button with an empty caption is hidden, so a call with only message and title
    ''' shows just ButtonX1.
    ''' </summary>
    Function ShowMessageDialog(message As String, title As String, Optional button1Text As String = Nothing, Optional button2Text As String = "", Optional button3Text As String = "", Optional symbolType As Char = "!"c, Optional showDontShowAgain As Boolean = False) As Integer
        If button1Text Is Nothing Then button1Text = StringTable.LookupString(40466) ' an omitted first caption takes the sole button's caption the other callers pass
        ' The checkbox is cleared each time because the form instance is reused, so a tick from an
        ' earlier dialog is not carried into this one.
        DialogForm.ChB_NiePokazujKomunikatu.Checked = False
        If showDontShowAgain = False Then DialogForm.ChB_NiePokazujKomunikatu.Visible = False Else DialogForm.ChB_NiePokazujKomunikatu.Visible = True
        DialogForm.Text = title
        DialogForm.LabelX_komunikat.Text = message
        DialogForm.ButtonX1.Text = button1Text
        DialogForm.ButtonX2.Text = button2Text
        DialogForm.ButtonX3.Text = button3Text
        If DialogForm.ButtonX1.Text = "" Then DialogForm.ButtonX1.Visible = False Else DialogForm.ButtonX1.Visible = True
        If DialogForm.ButtonX2.Text = "" Then DialogForm.ButtonX2.Visible = False Else DialogForm.ButtonX2.Visible = True
        If DialogForm.ButtonX3.Text = "" Then DialogForm.ButtonX3.Visible = False Else DialogForm.ButtonX3.Visible = True
        ' The Char is compared as a string against three looked-up values. If none match,
        ' LabelX_symbol keeps the symbol from the previous call.
        If symbolType = StringTable.LookupString(25790) Then DialogForm.LabelX_symbol.Symbol = StringTable.LookupString(114358)
        If symbolType = StringTable.LookupString(39184) Then DialogForm.LabelX_symbol.Symbol = StringTable.LookupString(140026)
        If symbolType = StringTable.LookupString(161900) Then DialogForm.LabelX_symbol.Symbol = StringTable.LookupString(161906)
        ' Colours come from the main form so the dialog matches it, and one specific message then
        ' overrides the background to black.
        DialogForm.ForeColor = Form_Glowna.ForeColor
        DialogForm.BackColor = Form_Glowna.BackColor
        If message = My.Resources.ResourceStrings.txtCzy_przywrocic_poinstalacyjne Then DialogForm.BackColor = Color.Black
        DialogForm.ShowDialog()
        Return DialogForm.DialogResult
    End Function
    ''' <summary>
    ''' Reads up to five marker sets. The first token of the header line gives the number of lines
    ''' in each set. Set N starts after a line equal to the looked-up marker text followed by N.
    ''' </summary>
    Sub LoadUchidaMarkers(fileName As String)
        Dim reader = New System.IO.StreamReader(fileName), line As String = "", setLineCount As Integer, lineIndex As Integer
        Try
        Dim header As String() = reader.ReadLine.Split()
        ' A non-numeric first token throws here, and the reader is still closed by Finally.
        setLineCount = header(0)
#Disable Warning BC42016 ' Konwersja typu "Integer" na typ "String".
        ' Errors from converting or adding the second and third header tokens are caught and
        ' ignored, so a header with a single token still loads.
        Try : Dim check As Integer = header(1) + header(2) : Catch ex As Exception

        End Try
#Enable Warning BC42016 ' Konwersja typu "Integer" na typ "String".
        For setIndex As Integer = 1 To 5
' The GoTo reads lines until the marker for setIndex is found. Sets are searched in order, so if
' the marker for set 3 is missing, the search reads to the end of the file and sets 4 and 5 are
' left unchanged.
odczytaj_dalej:
            line = reader.ReadLine
            ' EndOfStream is tested after ReadLine, so a marker that is the file's last line also
            ' ends loading.
            If reader.EndOfStream = True Then Exit For
            If Not line = StringTable.LookupString(93886) & setIndex Then GoTo odczytaj_dalej
            ' The array has setLineCount + 1 slots and index 0 is unused. The fields below read
            ' setLines(1) to setLines(4), so the count must be at least 4.
            Dim setLines(setLineCount) As String
            For lineIndex = 1 To setLineCount
                setLines(lineIndex) = reader.ReadLine
            Next
            Znaczniki_UCHIDA.UCHIDA_Nazwa(setIndex) = setLines(1) 'nazwa zestawu
            ' Split() with no arguments splits on whitespace and keeps empty entries, so two
            ' adjacent spaces shift every later position. Tokens 2 and 3 are not read.
            Dim f2() As String = setLines(2).Split()
            Znaczniki_UCHIDA.UCHIDA_II_OdstepWzdluzne(setIndex) = f2(0)
            Znaczniki_UCHIDA.UCHIDA_II_OdstepPoprzeczne(setIndex) = f2(1)
            Znaczniki_UCHIDA.UCHIDA_SB_RysujOstatniaScinka(setIndex) = f2(4)
            Znaczniki_UCHIDA.UCHIDA_SB_DI_OstatniaScinka(setIndex) = f2(5)
            ' If the line has only six tokens, the out-of-range read lands here and the flag
            ' defaults to False.
            Try
                Znaczniki_UCHIDA.UCHIDA_SB_RysujNaObuStronachArkusza(setIndex) = f2(6)
            Catch ex As Exception
                Znaczniki_UCHIDA.UCHIDA_SB_RysujNaObuStronachArkusza(setIndex) = False
            End Try

            ' Needs 16 tokens, each converted implicitly to the element type of its target array.
            Dim el1() As String = setLines(3).Split()
            Znaczniki_UCHIDA.UCHIDA_1el_rysuj(setIndex) = el1(0)
            Znaczniki_UCHIDA.UCHIDA_1el_centrowany_value(setIndex) = el1(1)

            Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_value(setIndex) = el1(2)
            Znaczniki_UCHIDA.UCHIDA_1el_DI_H_value(setIndex) = el1(3)
            Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_value(setIndex) = el1(4)

            Znaczniki_UCHIDA.UCHIDA_1el_SB_H1_value(setIndex) = el1(5)
            Znaczniki_UCHIDA.UCHIDA_1el_SB_H_value(setIndex) = el1(6)
            Znaczniki_UCHIDA.UCHIDA_1el_SB_H2_value(setIndex) = el1(7)

            Znaczniki_UCHIDA.UCHIDA_1el_DI_H1_ml(setIndex) = el1(8)
            Znaczniki_UCHIDA.UCHIDA_1el_DI_H2_mp(setIndex) = el1(9)


            Znaczniki_UCHIDA.UCHIDA_1el_DI_V1_value(setIndex) = el1(10)
            Znaczniki_UCHIDA.UCHIDA_1el_DI_V_value(setIndex) = el1(11)
            Znaczniki_UCHIDA.UCHIDA_1el_DI_V2_value(setIndex) = el1(12)

            Znaczniki_UCHIDA.UCHIDA_1el_SB_V1_value(setIndex) = el1(13)
            Znaczniki_UCHIDA.UCHIDA_1el_SB_V_value(setIndex) = el1(14)
            Znaczniki_UCHIDA.UCHIDA_1el_SB_V2_value(setIndex) = el1(15)
            ' Same 16-token layout as the first element line, but it fills the 2el arrays.
            Dim el2() As String = setLines(4).Split()
            Znaczniki_UCHIDA.UCHIDA_2el_rysuj(setIndex) = el2(0)
            Znaczniki_UCHIDA.UCHIDA_2el_centrowany_value(setIndex) = el2(1)

            Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_value(setIndex) = el2(2)
            Znaczniki_UCHIDA.UCHIDA_2el_DI_H_value(setIndex) = el2(3)
            Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_value(setIndex) = el2(4)

            Znaczniki_UCHIDA.UCHIDA_2el_SB_H1_value(setIndex) = el2(5)
            Znaczniki_UCHIDA.UCHIDA_2el_SB_H_value(setIndex) = el2(6)
            Znaczniki_UCHIDA.UCHIDA_2el_SB_H2_value(setIndex) = el2(7)

            Znaczniki_UCHIDA.UCHIDA_2el_DI_H1_ml(setIndex) = el2(8)
            Znaczniki_UCHIDA.UCHIDA_2el_DI_H2_mp(setIndex) = el2(9)


            Znaczniki_UCHIDA.UCHIDA_2el_DI_V1_value(setIndex) = el2(10)
            Znaczniki_UCHIDA.UCHIDA_2el_DI_V_value(setIndex) = el2(11)
            Znaczniki_UCHIDA.UCHIDA_2el_DI_V2_value(setIndex) = el2(12)

            Znaczniki_UCHIDA.UCHIDA_2el_SB_V1_value(setIndex) = el2(13)
            Znaczniki_UCHIDA.UCHIDA_2el_SB_V_value(setIndex) = el2(14)
            Znaczniki_UCHIDA.UCHIDA_2el_SB_V2_value(setIndex) = el2(15)
        Next
        Finally
            reader.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Scans for a marker line. If the end of the file is reached first, the file is closed,
    ''' deleted when deleteIfInvalid is set, regenerated by CreateDefaultFiles, then reopened and
    ''' scanned once more.
    ''' </summary>
    Sub LoadCustomMarkers(fileName As String, deleteIfInvalid As Boolean)
        Dim reader As New StreamReader(fileName), line As String = ""
        Try
        Dim lineIndex As Integer
        Dim headerMissing As Boolean = False
        While Not line = StringTable.LookupString(161296)
            line = reader.ReadLine
            If reader.EndOfStream Then
                headerMissing = True
                reader.Close()
                If File.Exists(fileName) And deleteIfInvalid = True Then File.Delete(fileName)
                CreateDefaultFiles(False)
                Exit While
            End If
        End While
        If headerMissing Then
            ' The file is reopened here on the assumption that regeneration recreated it. An empty
            ' file ends the load with the controls unchanged.
            reader = New StreamReader(fileName)
            If reader.EndOfStream Then
                reader.Close()
                Exit Sub
            End If
            line = ""
            ' This second scan stops at end of file instead of regenerating again. Without the
            ' EndOfStream test, ReadLine would keep returning Nothing and the loop would never
            ' end.
            Do Until line = StringTable.LookupString(161296) OrElse reader.EndOfStream
                line = reader.ReadLine
            Loop
        End If
        ' The first token of the line after the marker is the count of lines that follow. If the
        ' second scan ran out of lines, ReadLine returns Nothing and Split throws.
        Dim lineCount As Integer = reader.ReadLine.Split()(0)
        Dim lines(lineCount) As String
        For lineIndex = 1 To lineCount
            lines(lineIndex) = reader.ReadLine
        Next
        Dim marker1L() As String = lines(1).Split()
        CustomMarksDialog.OddLeftSwitch.Value = CType(marker1L(0), Boolean)
        CustomMarksDialog.OddLeftHorizontal.Value = CType(marker1L(1), Decimal)
        CustomMarksDialog.OddLeftVertical.Value = CType(marker1L(2), Decimal)
        Dim marker1R() As String = lines(2).Split()
        CustomMarksDialog.OddRightSwitch.Value = CType(marker1R(0), Boolean)
        CustomMarksDialog.OddRightHorizontal.Value = CType(marker1R(1), Decimal)
        CustomMarksDialog.OddRightVertical.Value = CType(marker1R(2), Decimal)
        Dim marker2L() As String = lines(3).Split()
        CustomMarksDialog.EvenLeftSwitch.Value = CType(marker2L(0), Boolean)
        CustomMarksDialog.EvenLeftHorizontal.Value = CType(marker2L(1), Decimal)
        CustomMarksDialog.EvenLeftVertical.Value = CType(marker2L(2), Decimal)
        Dim marker2R() As String = lines(4).Split()
        CustomMarksDialog.EvenRightSwitch.Value = CType(marker2R(0), Boolean)
        CustomMarksDialog.EvenRightHorizontal.Value = CType(marker2R(1), Decimal)
        CustomMarksDialog.EvenRightVertical.Value = CType(marker2R(2), Decimal)
        CustomMarksDialog.sb_UNIWERSALNY.Value = CType(lines(5), Boolean)

        ' The main form's toggle button mirrors the universal switch that was just loaded.
        Form_Glowna.ButtonX_ZnacznikiUniversal.Checked = CustomMarksDialog.sb_UNIWERSALNY.Value

        Finally
            reader.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same find-or-regenerate pattern as LoadCustomMarkers, with its own marker and
    ''' CreateSettingFiles.
    ''' </summary>
    Sub LoadUchidaNames(fileName As String, deleteIfInvalid As Boolean)
        Dim reader As New StreamReader(fileName), line As String = ""
        Try
        Dim lineIndex As Integer
        Dim headerMissing As Boolean = False
        While Not line = StringTable.LookupString(93886)
            line = reader.ReadLine
            If reader.EndOfStream Then
                headerMissing = True
                reader.Close()
                If File.Exists(fileName) And deleteIfInvalid = True Then File.Delete(fileName)
                CreateSettingFiles(False)
                Exit While
            End If
        End While
        If headerMissing Then
            reader = New StreamReader(fileName)
            If reader.EndOfStream Then
                reader.Close()
                Exit Sub
            End If
            line = ""
            Do Until line = StringTable.LookupString(93886) OrElse reader.EndOfStream
                line = reader.ReadLine
            Loop
        End If
        Dim lineCount As Integer = reader.ReadLine.Split()(0)
        Dim lines(lineCount) As String
        For lineIndex = 1 To lineCount
            lines(lineIndex) = reader.ReadLine
        Next
        ' The captions come from UCHIDA_Nazwa, not from the lines read in this method.
        Znaczniki_UCHIDA.btn_dz1.Text = Znaczniki_UCHIDA.UCHIDA_Nazwa(1)
        Znaczniki_UCHIDA.btn_dz2.Text = Znaczniki_UCHIDA.UCHIDA_Nazwa(2)
        Znaczniki_UCHIDA.btn_dz3.Text = Znaczniki_UCHIDA.UCHIDA_Nazwa(3)
        Znaczniki_UCHIDA.btn_dz4.Text = Znaczniki_UCHIDA.UCHIDA_Nazwa(4)
        Znaczniki_UCHIDA.btn_dz5.Text = Znaczniki_UCHIDA.UCHIDA_Nazwa(5)

        ' The first token goes to ConfigRevision by implicit conversion, and the second becomes
        ' the sb_UCHIDA switch.
        Dim values() As String = lines(1).Split()
        ConfigRevision = values(0)
        Znaczniki_UCHIDA.sb_UCHIDA.Value = CType(values(1), Boolean)
        Finally
            reader.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Without the numbered flag, a fixed file name is used. With it, the name is BasePath, a
    ''' prefix, the index and a suffix, so index 3 puts "3" between the prefix and the suffix.
    ''' </summary>
    Sub SaveSettings(index As Integer, numbered As Boolean)
        Dim filePath As String = BasePath & StringTable.LookupString(93784)
        If numbered Then filePath = BasePath & StringTable.LookupString(146268) & index.ToString & StringTable.LookupString(145480)
        ' The writer is created outside the Try, so a failure to open the file propagates to the
        ' caller instead of showing the dialog.
        Dim writer As New StreamWriter(filePath)
        Try
            Cursor.Current = Cursors.WaitCursor
            WriteHeader(writer)
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & StringTable.LookupString(93944), My.Resources.ResourceStrings.txtKomunikat, StringTable.LookupString(40466), "", "", "!"c, False)
        End Try
        ' The Catch swallows WriteHeader errors, so the writer is still closed here after a failed
        ' write.
        writer.Close()
    End Sub

End Module
End Namespace
